Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
	
	''' <summary>
	''' This method wraps the 'pr_b_LoadExtCounter' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LoadExtCounter ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' This is the only overload of pr_b_LoadExtCounter, so callers always state a transaction
		' (or Nothing) and a connection name (or Nothing). The procedure takes no business inputs;
		' only @error and @debug are sent.
		Dim _db As Database
		' A Nothing or empty name falls back to ConfigManager.ConnectionStringName, so an empty
		' string never reaches DatabaseFactory.
		If (String.IsNullOrEmpty(connectionStringName)) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = _db.GetStoredProcCommand("pr_b_LoadExtCounter")
		' A ReturnValue parameter ignores the value handed in here. return_value matters only as
		' the place the result is written back to.
		_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' @error goes in as well as out, so whatever the caller holds in [error] reaches the
		' procedure as its starting value.
		_db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' ADO.NET needs an explicit Size on a variable-length output parameter to size its buffer.
		' A message longer than 4000 characters comes back cut to 4000.
		cmd.Parameters("@error").Size = 4000
		' A Nullable without a value is sent as DBNull.Value so the procedure receives SQL NULL.
		' If the Value were left as a bare Nothing, ADO.NET would treat the parameter as not
		' supplied instead.
		If (debug.HasValue) Then
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' If execution throws, return_value and [error] are left exactly as the caller passed
		' them, because they are assigned only after ExecuteDataSet returns.
		Try
			' The timeout is taken from configuration on every call. Under ADO.NET a value of 0
			' means wait without limit.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			' With no transaction, the block manages its own connection for this one call. With a
			' transaction, the command runs on that transaction's connection, so its work commits
			' or rolls back together with the caller's other work.
			If (transaction Is Nothing) Then
				dataSet = _db.ExecuteDataSet(cmd)
			Else
				dataSet = _db.ExecuteDataSet(cmd, transaction)
			End If
			' ADO.NET fills output and return values only after every result set has been read.
			' ExecuteDataSet has read them all by this point, so these values must be read after
			' execution, never before. When the value comes back as DBNull, return_value keeps
			' whatever the caller passed in rather than becoming Nothing.
			If Not IsDBNull(_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(_db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
			End If
			If Not IsDBNull(_db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(cmd, "@error"), String)
			End If
			' A procedure that selects nothing still yields a DataSet, which then holds no tables.
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed here only when no transaction was passed. A transaction's
			' connection belongs to the caller, who still needs it open to commit, roll back or
			' run further calls, so closing it here would break the rest of that unit of work.
			If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LockUnlockAccount' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_userid"></param>
	''' <param name="p_dolock"></param>
	''' <param name="p_accountid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LockUnlockAccount ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_dolock As Global.System.Nullable(Of Boolean), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_operationdescription As String, _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This runs without a transaction, against the default connection string.
		Return pr_b_LockUnlockAccount(Nothing, return_value, p_dolock, p_accountid, p_userid, p_orgelementid, p_operationdescription, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LockUnlockAccount' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_userid"></param>
	''' <param name="p_dolock"></param>
	''' <param name="p_accountid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LockUnlockAccount ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_dolock As Global.System.Nullable(Of Boolean), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_operationdescription As String, _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' This runs without a transaction. A Nothing or empty connection name selects the default
		' connection string.
		Return pr_b_LockUnlockAccount(Nothing, return_value, p_dolock, p_accountid, p_userid, p_orgelementid, p_operationdescription, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LockUnlockAccount' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_userid"></param>
	''' <param name="p_dolock"></param>
	''' <param name="p_accountid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LockUnlockAccount ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_dolock As Global.System.Nullable(Of Boolean), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_operationdescription As String, _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This joins the given transaction. The default connection string still decides which
		' Database builds the command, so it should point at the same database as the
		' transaction's connection.
		Return pr_b_LockUnlockAccount(transaction, return_value, p_dolock, p_accountid, p_userid, p_orgelementid, p_operationdescription, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LockUnlockAccount' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_userid"></param>
	''' <param name="p_dolock"></param>
	''' <param name="p_accountid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LockUnlockAccount ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_dolock As Global.System.Nullable(Of Boolean), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_operationdescription As String, _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' Every other pr_b_LockUnlockAccount overload ends here. Stored procedure parameters are
		' matched by name, so each name below must match the procedure's declared parameter name.
		Dim _db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = _db.GetStoredProcCommand("pr_b_LockUnlockAccount")
		_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Each Nullable argument without a value becomes SQL NULL. What the procedure does with a
		' NULL lock flag, account, user or org element is decided on the database side.
		If (p_dolock.HasValue) Then
			_db.AddParameter(cmd, "@p_doLock", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_dolock)
		Else
			_db.AddParameter(cmd, "@p_doLock", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_accountid.HasValue) Then
			_db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			_db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_userid.HasValue) Then
			_db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			_db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_orgelementid.HasValue) Then
			_db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			_db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' This checks Is Nothing rather than IsNullOrEmpty, so an empty description is sent as an
		' empty string, not as NULL.
		If Not p_operationdescription Is Nothing Then
			_db.AddParameter(cmd, "@p_operationDescription", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_operationdescription)
		Else
			_db.AddParameter(cmd, "@p_operationDescription", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size 100 caps the description. With SqlClient, a longer input string is cut to 100
		' characters before it is sent, and no error is raised.
		cmd.Parameters("@p_operationDescription").Size = 100
		' As in pr_b_LoadExtCounter, [error] travels both ways and is cut at 4000 characters on
		' return.
		_db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = _db.ExecuteDataSet(cmd)
			Else
				dataSet = _db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(_db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
			End If
			' A NULL @error from the procedure leaves the caller's [error] unchanged. A variable
			' reused across calls can therefore still hold an earlier message.
			If Not IsDBNull(_db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(cmd, "@error"), String)
			End If
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			' The same ownership rule applies: only a connection used without a caller's
			' transaction is closed.
			If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LogOldValues' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_outguid"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LogOldValues ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByRef p_outguid As Global.System.Nullable(Of System.Guid), _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This runs without a transaction, against the default connection string.
		Return pr_b_LogOldValues(Nothing, return_value, p_accountid, p_outguid, debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LogOldValues' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_outguid"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LogOldValues ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByRef p_outguid As Global.System.Nullable(Of System.Guid), _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		Return pr_b_LogOldValues(Nothing, return_value, p_accountid, p_outguid, debug, connectionStringName)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LogOldValues' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_outguid"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LogOldValues ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByRef p_outguid As Global.System.Nullable(Of System.Guid), _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This joins the given transaction, using the default connection string to build the
		' command.
		Return pr_b_LogOldValues(transaction, return_value, p_accountid, p_outguid, debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_LogOldValues' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_outguid"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_LogOldValues ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByRef p_outguid As Global.System.Nullable(Of System.Guid), _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' This procedure has no @error parameter. Besides the return value, its only output is
		' @p_OutGuid.
		Dim _db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = _db.GetStoredProcCommand("pr_b_LogOldValues")
		_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (p_accountid.HasValue) Then
			_db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			_db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @p_OutGuid needs no Size because a Guid is a fixed sixteen bytes. Its starting value is
		' the caller's p_outguid, and it is passed as it stands even when it holds no value.
		_db.AddParameter(cmd, "@p_OutGuid", DbType.Guid, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_outguid)
		If (debug.HasValue) Then
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = _db.ExecuteDataSet(cmd)
			Else
				dataSet = _db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(_db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
			End If
			' A NULL GUID from the procedure leaves p_outguid unchanged. A caller reusing one
			' variable across calls may therefore see a GUID from an earlier call.
			If Not IsDBNull(_db.GetParameterValue(cmd, "@p_OutGuid")) Then
				p_outguid = CType(_db.GetParameterValue(cmd, "@p_OutGuid"), Global.System.Nullable(Of System.Guid))
			End If
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_PassbookPrintSetting' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_passbookformatid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_PassbookPrintSetting ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_passbookformatid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This runs without a transaction, against the default connection string.
		Return pr_b_PassbookPrintSetting(Nothing, return_value, p_accountid, p_passbookformatid, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_PassbookPrintSetting' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_passbookformatid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_PassbookPrintSetting ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_passbookformatid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		Return pr_b_PassbookPrintSetting(Nothing, return_value, p_accountid, p_passbookformatid, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_PassbookPrintSetting' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_passbookformatid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_PassbookPrintSetting ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_passbookformatid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This joins the given transaction, using the default connection string to build the
		' command.
		Return pr_b_PassbookPrintSetting(transaction, return_value, p_accountid, p_passbookformatid, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_PassbookPrintSetting' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_accountid"></param>
	''' <param name="p_passbookformatid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_PassbookPrintSetting ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_accountid As Global.System.Nullable(Of Integer), _
				ByVal p_passbookformatid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' The account and passbook format IDs are the only business inputs. Each becomes SQL NULL
		' when it holds no value.
		Dim _db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = _db.GetStoredProcCommand("pr_b_PassbookPrintSetting")
		_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If (p_accountid.HasValue) Then
			_db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
		Else
			_db.AddParameter(cmd, "@p_AccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_passbookformatid.HasValue) Then
			_db.AddParameter(cmd, "@p_PassBookFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passbookformatid)
		Else
			_db.AddParameter(cmd, "@p_PassBookFormatId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' [error] is sent in and read back, and anything past 4000 characters is cut.
		_db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = _db.ExecuteDataSet(cmd)
			Else
				dataSet = _db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(_db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
			End If
			' When @error comes back NULL, [error] keeps the value the caller passed in.
			If Not IsDBNull(_db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(cmd, "@error"), String)
			End If
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossCalculation' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_zerobalanceflag"></param>
	''' <param name="p_userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossCalculation ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_zerobalanceflag As Global.System.Nullable(Of Boolean), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This runs without a transaction, against the default connection string.
		Return pr_b_ProfitLossCalculation(Nothing, return_value, p_financialyearid, p_fromdate, p_todate, p_zerobalanceflag, p_userid, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossCalculation' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_zerobalanceflag"></param>
	''' <param name="p_userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossCalculation ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_zerobalanceflag As Global.System.Nullable(Of Boolean), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		Return pr_b_ProfitLossCalculation(Nothing, return_value, p_financialyearid, p_fromdate, p_todate, p_zerobalanceflag, p_userid, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossCalculation' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_zerobalanceflag"></param>
	''' <param name="p_userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossCalculation ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_zerobalanceflag As Global.System.Nullable(Of Boolean), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This joins the given transaction, using the default connection string to build the
		' command.
		Return pr_b_ProfitLossCalculation(transaction, return_value, p_financialyearid, p_fromdate, p_todate, p_zerobalanceflag, p_userid, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossCalculation' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_zerobalanceflag"></param>
	''' <param name="p_userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossCalculation ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_zerobalanceflag As Global.System.Nullable(Of Boolean), _
				ByVal p_userid As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' The inputs are the financial year, a date range, the zero-balance flag and the user. All
		' are optional on this side, and each one without a value is sent as NULL.
		Dim _db As Database
		If (String.IsNullOrEmpty(connectionStringName)) Then
			_db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			_db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim cmd As DbCommand = _db.GetStoredProcCommand("pr_b_ProfitLossCalculation")
		_db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Nothing here checks that p_fromdate comes before p_todate or falls inside
		' p_financialyearid. The procedure receives the values exactly as given.
		If (p_financialyearid.HasValue) Then
			_db.AddParameter(cmd, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		Else
			_db.AddParameter(cmd, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_fromdate.HasValue) Then
			' Under SqlClient, DbType.DateTime maps to the SQL Server datetime type. That type
			' accepts a narrower range than Date, so Date.MinValue is rejected. Times are also
			' rounded to steps of about three milliseconds.
			_db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
		Else
			_db.AddParameter(cmd, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_todate.HasValue) Then
			_db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
		Else
			_db.AddParameter(cmd, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A p_zerobalanceflag with no value sends NULL, which the procedure receives as distinct
		' from False.
		If (p_zerobalanceflag.HasValue) Then
			_db.AddParameter(cmd, "@p_zeroBalanceFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_zerobalanceflag)
		Else
			_db.AddParameter(cmd, "@p_zeroBalanceFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If (p_userid.HasValue) Then
			_db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			_db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		_db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		If (debug.HasValue) Then
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			_db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSet As DataSet
			If (transaction Is Nothing) Then
				dataSet = _db.ExecuteDataSet(cmd)
			Else
				dataSet = _db.ExecuteDataSet(cmd, transaction)
			End If
			If Not IsDBNull(_db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value = CType(_db.GetParameterValue(cmd, "@RETURN_VALUE"), Global.System.Nullable(Of Integer))
			End If
			' If the procedure leaves @error NULL, [error] keeps its prior value, so callers
			' should not read a leftover message as a new failure.
			If Not IsDBNull(_db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(_db.GetParameterValue(cmd, "@error"), String)
			End If
			Return dataSet
		Catch ex As Exception
			Throw ex
		Finally
			If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
				cmd.Connection.Close()
			End If
		End Try
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossPosting' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_trfaccountheadid"></param>
	''' <param name="p_trfaccountid"></param>
	''' <param name="p_passofficer"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossPosting ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_trfaccountheadid As Global.System.Nullable(Of Integer), _
				ByVal p_trfaccountid As Global.System.Nullable(Of Integer), _
				ByVal p_passofficer As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This runs without a transaction, against the default connection string. Every other
		' argument passes through unchanged and in the same order.
		Return pr_b_ProfitLossPosting(Nothing, return_value, p_orgelementid, p_financialyearid, p_fromdate, p_todate, p_trfaccountheadid, p_trfaccountid, p_passofficer, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossPosting' stored procedure.
	''' </summary>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_trfaccountheadid"></param>
	''' <param name="p_trfaccountid"></param>
	''' <param name="p_passofficer"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossPosting ( _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_trfaccountheadid As Global.System.Nullable(Of Integer), _
				ByVal p_trfaccountid As Global.System.Nullable(Of Integer), _
				ByVal p_passofficer As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean), _
				ByVal connectionStringName As String _
			) As DataSet
		' This runs without a transaction. A Nothing or empty connection name selects the default
		' connection string.
		Return pr_b_ProfitLossPosting(Nothing, return_value, p_orgelementid, p_financialyearid, p_fromdate, p_todate, p_trfaccountheadid, p_trfaccountid, p_passofficer, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' This method wraps the 'pr_b_ProfitLossPosting' stored procedure.
	''' </summary>
	''' <param name="transaction">The transaction to run under.</param>
	''' <param name="return_value">This parameter gets populated with the RETURN_VALUE of the stored procedure.</param>
	''' <param name="p_orgelementid"></param>
	''' <param name="p_financialyearid"></param>
	''' <param name="p_fromdate"></param>
	''' <param name="p_todate"></param>
	''' <param name="p_trfaccountheadid"></param>
	''' <param name="p_trfaccountid"></param>
	''' <param name="p_passofficer"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	Public Shared Function pr_b_ProfitLossPosting ( _
				ByVal transaction As DbTransaction, _
				ByRef return_value As Global.System.Nullable(Of Integer), _
				ByVal p_orgelementid As Global.System.Nullable(Of Integer), _
				ByVal p_financialyearid As Global.System.Nullable(Of Integer), _
				ByVal p_fromdate As Global.System.Nullable(Of Date), _
				ByVal p_todate As Global.System.Nullable(Of Date), _
				ByVal p_trfaccountheadid As Global.System.Nullable(Of Integer), _
				ByVal p_trfaccountid As Global.System.Nullable(Of Integer), _
				ByVal p_passofficer As Global.System.Nullable(Of Integer), _
				ByRef [error] As String, _
				ByVal debug As Global.System.Nullable(Of Boolean) _
			) As DataSet
		' This joins the given transaction. The connection name is passed as Nothing, so the
		' default connection string builds the command.
		Return pr_b_ProfitLossPosting(transaction, return_value, p_orgelementid, p_financialyearid, p_fromdate, p_todate, p_trfaccountheadid, p_trfaccountid, p_passofficer, [error], debug, Nothing)
	End Function
	
End Class
