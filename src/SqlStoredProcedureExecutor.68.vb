Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "pr_c_LoanDailyReverseBalances"

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' p_accountId will have a integer value
	''' p_calculateUnpostedInterest will have a bool value
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanDailyReverseBalances( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByVal [isnestedcalling] As System.Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Runs with no transaction on the default connection string. The connection is closed
		' before this returns, so the ByRef outputs are already filled.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanDailyReverseBalances(Nothing, [return_value], [p_sdate], [p_edate], [p_accountheadid], [p_accountid], [p_calculateunpostedinterest], [isnestedcalling], [error], [debug], Nothing)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' p_accountId will have a integer value
	''' p_calculateUnpostedInterest will have a bool value
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanDailyReverseBalances( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByVal [isnestedcalling] As System.Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean), _
		ByVal connectionStringName As String) As System.Data.DataSet

		' Runs with no transaction on the named connection string; a null or empty name
		' selects the default.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanDailyReverseBalances(Nothing, [return_value], [p_sdate], [p_edate], [p_accountheadid], [p_accountid], [p_calculateunpostedinterest], [isnestedcalling], [error], [debug], connectionStringName)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' </summary>
	''' <remarks>
	''' Not closing the connection in open state
	''' can result into connection pool crunch.
	''' Please make sure connection state is closed
	''' after retrieving output parameters values.
	''' </remarks>
	Public Shared Function pr_c_LoanDailyReverseBalances( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByVal [isnestedcalling] As System.Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Runs inside the given transaction on the default connection string. The
		' transaction's connection is left open, and the caller must commit or roll back.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanDailyReverseBalances(transaction, [return_value], [p_sdate], [p_edate], [p_accountheadid], [p_accountid], [p_calculateunpostedinterest], [isnestedcalling], [error], [debug], Nothing)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' </summary>
	''' <remarks>
	''' Not closing the connection in open state
	''' can result into connection pool crunch.
	''' Please make sure connection state is closed
	''' after retrieving output parameters values.
	''' </remarks>
	Public Shared Function pr_c_LoanDailyReverseBalances( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByVal [isnestedcalling] As System.Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean), _
		ByVal connectionStringName As String) As System.Data.DataSet

		Dim _database As Microsoft.Practices.EnterpriseLibrary.Data.Database
		' A null or empty name falls back to ConfigManager.ConnectionStringName. Any other
		' name must match a configured connection string, or CreateDatabase fails before any
		' parameter is built.
		If String.IsNullOrEmpty(connectionStringName) Then
			_database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' The command is a stored procedure call, so each parameter below is bound by its
		' name. Each name must match one the procedure declares.
		Dim _command As System.Data.Common.DbCommand = _
		_database.GetStoredProcCommand("pr_c_LoanDailyReverseBalances")

		' The value supplied for a ReturnValue parameter is never sent. The parameter only
		' carries the procedure's RETURN code back.
		_database.AddParameter(_command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, [return_value])
		' An empty Nullable is sent as an explicit NULL. An explicit NULL replaces any default
		' the procedure declares, so the procedure sees NULL rather than its default.
		If p_sdate.HasValue Then
			_database.AddParameter(_command, "@p_sDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_sdate])
		Else
			_database.AddParameter(_command, "@p_sDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_edate.HasValue Then
			_database.AddParameter(_command, "@p_eDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_edate])
		Else
			_database.AddParameter(_command, "@p_eDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountheadid.HasValue Then
			_database.AddParameter(_command, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_accountheadid])
		Else
			_database.AddParameter(_command, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountid.HasValue Then
			_database.AddParameter(_command, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_accountid])
		Else
			_database.AddParameter(_command, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_calculateunpostedinterest.HasValue Then
			_database.AddParameter(_command, "@p_CalculateUnpostedInterest", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_calculateunpostedinterest])
		Else
			_database.AddParameter(_command, "@p_CalculateUnpostedInterest", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If isnestedcalling.HasValue Then
			_database.AddParameter(_command, "@isNestedCalling", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [isnestedcalling])
		Else
			_database.AddParameter(_command, "@isNestedCalling", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		' The direction is InputOutput, so whatever text the caller already holds in error is
		' sent to the procedure as well as read back from it.
		_database.AddParameter(_command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
		' Variable-length output strings need an explicit size, and it can only be set once
		' the parameter exists. Text the procedure writes beyond 4000 characters is cut off,
		' so a 4500-character message comes back as its first 4000.
		_command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			_database.AddParameter(_command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [debug])
		Else
			_database.AddParameter(_command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			' CommandTimeout is in seconds and applies to this command only. A configured
			' value of 0 means the call waits without limit.
			_command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnVal As System.Data.DataSet
			' Without a transaction, the library runs the command on a connection of its own
			' for this call. With one, the command runs on the transaction's connection, so it
			' is committed or rolled back together with the caller's other work.
			If (transaction Is Nothing) Then
				returnVal = _database.ExecuteDataSet(_command)
			Else
				returnVal = _database.ExecuteDataSet(_command, transaction)
			End If
			' The same rule applies to the return code: a NULL result leaves return_value
			' exactly as the caller passed it.
			If Not IsDBNull(_database.GetParameterValue(_command, "@RETURN_VALUE")) Then
				[return_value] = CType(_database.GetParameterValue(_command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' When the procedure leaves @error NULL, error keeps the value the caller passed
			' in and is not cleared. A message left over from an earlier call survives unless
			' the caller resets it first.
			If Not IsDBNull(_database.GetParameterValue(_command, "@error")) Then
				[error] = CType(_database.GetParameterValue(_command, "@error"), String)
			End If
			' The DataSet has been fully filled and holds no link to the connection, so it
			' stays usable after the Finally block runs. The output values were already read
			' above, before any close.
			Return returnVal
		Catch ex As Exception
			' Any failure from execution or from reading outputs reaches the caller. ByRef
			' outputs assigned before the failure keep their new values, and the rest keep the
			' values the caller passed in.
			Throw ex
		Finally
			' Only a connection used for this call alone is closed. With a transaction, the
			' connection belongs to that transaction and must stay open for its later commands
			' and for the commit or rollback. The Nothing check covers a command that finished
			' with no connection attached.
			If transaction Is Nothing AndAlso Not _command.Connection Is Nothing AndAlso _command.Connection.State = ConnectionState.Open Then
				_command.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_c_LoanDailyReverseBalances				

#Region "pr_c_LoanIntCalculation"

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' p_accountId will have a integer value
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanIntCalculation( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_chvreceprinciple] As String, _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Runs with no transaction on the default connection string, and the connection is
		' closed before this returns.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanIntCalculation(Nothing, [return_value], [p_sdate], [p_edate], [p_accountheadid], [p_chvreceprinciple], [p_userid], [p_accountid], [error], [debug], Nothing)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' p_accountId will have a integer value
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanIntCalculation( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_chvreceprinciple] As String, _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean), _
		ByVal connectionStringName As String) As System.Data.DataSet

		' Runs with no transaction on the named connection string; a null or empty name
		' selects the default.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanIntCalculation(Nothing, [return_value], [p_sdate], [p_edate], [p_accountheadid], [p_chvreceprinciple], [p_userid], [p_accountid], [error], [debug], connectionStringName)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' </summary>
	''' <remarks>
	''' Not closing the connection in open state
	''' can result into connection pool crunch.
	''' Please make sure connection state is closed
	''' after retrieving output parameters values.
	''' </remarks>
	Public Shared Function pr_c_LoanIntCalculation( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_chvreceprinciple] As String, _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Runs inside the given transaction on the default connection string; the caller ends
		' the transaction.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanIntCalculation(transaction, [return_value], [p_sdate], [p_edate], [p_accountheadid], [p_chvreceprinciple], [p_userid], [p_accountid], [error], [debug], Nothing)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' </summary>
	''' <remarks>
	''' Not closing the connection in open state
	''' can result into connection pool crunch.
	''' Please make sure connection state is closed
	''' after retrieving output parameters values.
	''' </remarks>
	Public Shared Function pr_c_LoanIntCalculation( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_sdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_edate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_chvreceprinciple] As String, _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean), _
		ByVal connectionStringName As String) As System.Data.DataSet

		Dim _database As Microsoft.Practices.EnterpriseLibrary.Data.Database
		' A null or empty name falls back to ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			_database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _command As System.Data.Common.DbCommand = _
		_database.GetStoredProcCommand("pr_c_LoanIntCalculation")

		' The value given for a ReturnValue parameter is not sent; only the RETURN code comes
		' back in it.
		_database.AddParameter(_command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, [return_value])
		If p_sdate.HasValue Then
			_database.AddParameter(_command, "@p_sDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_sdate])
		Else
			_database.AddParameter(_command, "@p_sDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_edate.HasValue Then
			_database.AddParameter(_command, "@p_eDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_edate])
		Else
			_database.AddParameter(_command, "@p_eDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountheadid.HasValue Then
			_database.AddParameter(_command, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_accountheadid])
		Else
			_database.AddParameter(_command, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		' A Nothing string goes as NULL; any other string is cut to one character by the size
		' set below.
		If Not p_chvreceprinciple Is Nothing Then
			_database.AddParameter(_command, "@p_chvRecePrinciple", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_chvreceprinciple])
		Else
			_database.AddParameter(_command, "@p_chvRecePrinciple", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		' The procedure receives this as a single fixed-length ANSI character, so a longer
		' string is cut to its first character before it is sent; "AB" reaches the procedure
		' as "A". A Nothing string goes as NULL instead. The size has to be set after
		' AddParameter, because the parameter is looked up by name.
		_command.Parameters("@p_chvRecePrinciple").Size = 1
		If p_userid.HasValue Then
			_database.AddParameter(_command, "@p_userId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_userid])
		Else
			_database.AddParameter(_command, "@p_userId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountid.HasValue Then
			_database.AddParameter(_command, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_accountid])
		Else
			_database.AddParameter(_command, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		_database.AddParameter(_command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
		' Same 4000-character limit as the other procedures; longer text from the procedure is
		' truncated.
		_command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			_database.AddParameter(_command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [debug])
		Else
			_database.AddParameter(_command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			_command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnVal As System.Data.DataSet
			' Without a transaction the library uses its own connection; with one, the command
			' joins the caller's transaction.
			If (transaction Is Nothing) Then
				returnVal = _database.ExecuteDataSet(_command)
			Else
				returnVal = _database.ExecuteDataSet(_command, transaction)
			End If
			' A NULL return code leaves return_value as the caller passed it.
			If Not IsDBNull(_database.GetParameterValue(_command, "@RETURN_VALUE")) Then
				[return_value] = CType(_database.GetParameterValue(_command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' A NULL @error leaves the caller's error text untouched.
			If Not IsDBNull(_database.GetParameterValue(_command, "@error")) Then
				[error] = CType(_database.GetParameterValue(_command, "@error"), String)
			End If
			Return returnVal
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied, leaving a
			' caller's transaction connection open.
			If transaction Is Nothing AndAlso Not _command.Connection Is Nothing AndAlso _command.Connection.State = ConnectionState.Open Then
				_command.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_c_LoanIntCalculation				

#Region "pr_c_LoanInterestCalculation"

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' p_accountId will have a integer value
	''' p_calculateUnpostedInterest will have a bool value
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanInterestCalculation( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_startdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_enddate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_receivableprinciple] As System.Nullable(Of Integer), _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_interestflag] As System.Nullable(Of Boolean), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByRef [p_out_interestrate] As System.Nullable(Of Decimal), _
		ByRef [p_out_interestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_penalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_totalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Runs with no transaction on the default connection string, and all four figures are
		' read back before this returns.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanInterestCalculation(Nothing, [return_value], [p_startdate], [p_enddate], [p_accountheadid], [p_receivableprinciple], [p_userid], [p_accountid], [p_interestflag], [p_calculateunpostedinterest], [p_out_interestrate], [p_out_interestamount], [p_out_penalinterestamount], [p_out_totalinterestamount], [error], [debug], Nothing)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' p_accountId will have a integer value
	''' p_calculateUnpostedInterest will have a bool value
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanInterestCalculation( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_startdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_enddate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_receivableprinciple] As System.Nullable(Of Integer), _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_interestflag] As System.Nullable(Of Boolean), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByRef [p_out_interestrate] As System.Nullable(Of Decimal), _
		ByRef [p_out_interestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_penalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_totalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean), _
		ByVal connectionStringName As String) As System.Data.DataSet

		' Runs with no transaction on the named connection string; a null or empty name
		' selects the default.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanInterestCalculation(Nothing, [return_value], [p_startdate], [p_enddate], [p_accountheadid], [p_receivableprinciple], [p_userid], [p_accountid], [p_interestflag], [p_calculateunpostedinterest], [p_out_interestrate], [p_out_interestamount], [p_out_penalinterestamount], [p_out_totalinterestamount], [error], [debug], connectionStringName)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' </summary>
	''' <remarks>
	''' Not closing the connection in open state
	''' can result into connection pool crunch.
	''' Please make sure connection state is closed
	''' after retrieving output parameters values.
	''' </remarks>
	Public Shared Function pr_c_LoanInterestCalculation( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_startdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_enddate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_receivableprinciple] As System.Nullable(Of Integer), _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_interestflag] As System.Nullable(Of Boolean), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByRef [p_out_interestrate] As System.Nullable(Of Decimal), _
		ByRef [p_out_interestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_penalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_totalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Runs inside the given transaction on the default connection string, and the figures
		' are read back before this returns.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanInterestCalculation(transaction, [return_value], [p_startdate], [p_enddate], [p_accountheadid], [p_receivableprinciple], [p_userid], [p_accountid], [p_interestflag], [p_calculateunpostedinterest], [p_out_interestrate], [p_out_interestamount], [p_out_penalinterestamount], [p_out_totalinterestamount], [error], [debug], Nothing)

		Return returnValue
	End Function

	''' <summary>
	''' On Execution returns the DataSet and
	''' </summary>
	''' <remarks>
	''' Not closing the connection in open state
	''' can result into connection pool crunch.
	''' Please make sure connection state is closed
	''' after retrieving output parameters values.
	''' </remarks>
	Public Shared Function pr_c_LoanInterestCalculation( _
		ByVal transaction As System.Data.Common.DbTransaction, _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_startdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_enddate] As System.Nullable(Of System.DateTime), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_receivableprinciple] As System.Nullable(Of Integer), _
		ByVal [p_userid] As System.Nullable(Of Integer), _
		ByVal [p_accountid] As System.Nullable(Of Integer), _
		ByVal [p_interestflag] As System.Nullable(Of Boolean), _
		ByVal [p_calculateunpostedinterest] As System.Nullable(Of Boolean), _
		ByRef [p_out_interestrate] As System.Nullable(Of Decimal), _
		ByRef [p_out_interestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_penalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [p_out_totalinterestamount] As System.Nullable(Of Decimal), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean), _
		ByVal connectionStringName As String) As System.Data.DataSet

		Dim _database As Microsoft.Practices.EnterpriseLibrary.Data.Database
		' A null or empty name falls back to ConfigManager.ConnectionStringName.
		If String.IsNullOrEmpty(connectionStringName) Then
			_database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim _command As System.Data.Common.DbCommand = _
		_database.GetStoredProcCommand("pr_c_LoanInterestCalculation")

		' The value given for a ReturnValue parameter is not sent; only the RETURN code comes
		' back in it.
		_database.AddParameter(_command, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, [return_value])
		If p_startdate.HasValue Then
			_database.AddParameter(_command, "@p_startDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_startdate])
		Else
			_database.AddParameter(_command, "@p_startDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_enddate.HasValue Then
			_database.AddParameter(_command, "@p_endDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_enddate])
		Else
			_database.AddParameter(_command, "@p_endDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountheadid.HasValue Then
			_database.AddParameter(_command, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_accountheadid])
		Else
			_database.AddParameter(_command, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		' Here the receivable principle is an Int32. In pr_c_LoanIntCalculation the similar
		' parameter is a single character, so values cannot be passed between the two
		' unchanged.
		If p_receivableprinciple.HasValue Then
			_database.AddParameter(_command, "@p_ReceivablePrinciple", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_receivableprinciple])
		Else
			_database.AddParameter(_command, "@p_ReceivablePrinciple", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_userid.HasValue Then
			_database.AddParameter(_command, "@p_userId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_userid])
		Else
			_database.AddParameter(_command, "@p_userId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_accountid.HasValue Then
			_database.AddParameter(_command, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_accountid])
		Else
			_database.AddParameter(_command, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		' The interest flag and the unposted-interest switch are sent separately, and either
		' one goes as NULL when it has no value.
		If p_interestflag.HasValue Then
			_database.AddParameter(_command, "@p_interestFlag", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_interestflag])
		Else
			_database.AddParameter(_command, "@p_interestFlag", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		If p_calculateunpostedinterest.HasValue Then
			_database.AddParameter(_command, "@p_CalculateUnpostedInterest", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [p_calculateunpostedinterest])
		Else
			_database.AddParameter(_command, "@p_CalculateUnpostedInterest", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If
		' The rate and the three amounts are InputOutput, so the values held in these ByRef
		' arguments are also sent to the procedure.
		_database.AddParameter(_command, "@p_Out_InterestRate", System.Data.DbType.Decimal, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [p_out_interestrate])
		' The rate is declared with two decimal places. The three amounts below use Currency
		' instead and keep that type's own scale.
		CType(_command.Parameters("@p_Out_InterestRate"), System.Data.IDbDataParameter).Scale = 2
		_database.AddParameter(_command, "@p_Out_InterestAmount", System.Data.DbType.Currency, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [p_out_interestamount])
		_database.AddParameter(_command, "@p_Out_PenalInterestAmount", System.Data.DbType.Currency, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [p_out_penalinterestamount])
		_database.AddParameter(_command, "@p_Out_TotalInterestAmount", System.Data.DbType.Currency, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [p_out_totalinterestamount])
		_database.AddParameter(_command, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
		' Same 4000-character limit; a longer message comes back as its first 4000 characters.
		_command.Parameters("@error").Size = 4000
		If debug.HasValue Then
			_database.AddParameter(_command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, [debug])
		Else
			_database.AddParameter(_command, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
		End If

		Try
			_command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim returnVal As System.Data.DataSet
			' Without a transaction the library uses its own connection; with one, the command
			' joins the caller's transaction.
			If (transaction Is Nothing) Then
				returnVal = _database.ExecuteDataSet(_command)
			Else
				returnVal = _database.ExecuteDataSet(_command, transaction)
			End If
			' A NULL return code leaves return_value as the caller passed it.
			If Not IsDBNull(_database.GetParameterValue(_command, "@RETURN_VALUE")) Then
				[return_value] = CType(_database.GetParameterValue(_command, "@RETURN_VALUE"), System.Nullable(Of Integer))
			End If
			' Each of the four figures is updated only when the procedure returns a non-NULL
			' value for it. A NULL figure keeps the caller's input, so a fresh total can come
			' back beside a rate the caller supplied.
			If Not IsDBNull(_database.GetParameterValue(_command, "@p_Out_InterestRate")) Then
				[p_out_interestrate] = CType(_database.GetParameterValue(_command, "@p_Out_InterestRate"), System.Nullable(Of Decimal))
			End If
			If Not IsDBNull(_database.GetParameterValue(_command, "@p_Out_InterestAmount")) Then
				[p_out_interestamount] = CType(_database.GetParameterValue(_command, "@p_Out_InterestAmount"), System.Nullable(Of Decimal))
			End If
			If Not IsDBNull(_database.GetParameterValue(_command, "@p_Out_PenalInterestAmount")) Then
				[p_out_penalinterestamount] = CType(_database.GetParameterValue(_command, "@p_Out_PenalInterestAmount"), System.Nullable(Of Decimal))
			End If
			If Not IsDBNull(_database.GetParameterValue(_command, "@p_Out_TotalInterestAmount")) Then
				[p_out_totalinterestamount] = CType(_database.GetParameterValue(_command, "@p_Out_TotalInterestAmount"), System.Nullable(Of Decimal))
			End If
			' A NULL @error leaves the caller's error text untouched, as with the figures
			' above.
			If Not IsDBNull(_database.GetParameterValue(_command, "@error")) Then
				[error] = CType(_database.GetParameterValue(_command, "@error"), String)
			End If
			Return returnVal
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was supplied; with a
			' transaction, the caller's connection stays open.
			If transaction Is Nothing AndAlso Not _command.Connection Is Nothing AndAlso _command.Connection.State = ConnectionState.Open Then
				_command.Connection.Close()
			End If
		End Try
	End Function

#End Region ' pr_c_LoanInterestCalculation				

#Region "pr_c_LoanInterestPosting"

	''' <summary>
	''' On Execution returns the DataSet and
	''' the underlying database connection in open state.
	''' It is client code responsibility to call 
	''' Connection.Close() after retrieving output parameters values
	''' if the return type is DataSet, IDataReader
	''' or a Database type is passed in as parameter. 
	''' return_value will have a integer value indicating success or error condition
	''' error will have a string value, of no more than 4000 characters
	''' </summary>
	Public Shared Function pr_c_LoanInterestPosting( _
		ByRef [return_value] As System.Nullable(Of Integer), _
		ByVal [p_accountheadid] As System.Nullable(Of Integer), _
		ByVal [p_orgelementid] As System.Nullable(Of Integer), _
		ByVal [p_fromdate] As System.Nullable(Of System.DateTime), _
		ByVal [p_todate] As System.Nullable(Of System.DateTime), _
		ByVal [p_passofficer] As System.Nullable(Of Integer), _
		ByVal [isnestedcalling] As System.Nullable(Of Boolean), _
		ByRef [error] As String, _
		ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet

		' Posting runs with no transaction on the default connection string. The return code
		' and error text come back through the ByRef arguments.
		Dim returnValue As System.Data.DataSet = _
		pr_c_LoanInterestPosting(Nothing, [return_value], [p_accountheadid], [p_orgelementid], [p_fromdate], [p_todate], [p_passofficer], [isnestedcalling], [error], [debug], Nothing)

		Return returnValue
	End Function

#End Region ' pr_c_LoanInterestPosting				

End Class
