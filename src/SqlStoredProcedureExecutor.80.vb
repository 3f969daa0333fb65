Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region "GetClientName"


#Region "pr_de_GetClientName()"

	''' <summary>
	''' Overloaded pr_de_GetClientName() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetClientName(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' A null or empty connectionStringName falls back to ConfigManager.ConnectionStringName.
		' The overloads that take no connection name always pass Nothing here, so they always use
		' that default.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		' Parameters are added by name. Each name must match a parameter that pr_de_GetClientName
		' declares in the database.
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetClientName")
	

		' A ReturnValue parameter only receives the procedure's RETURN code. The value passed in
		' through return_value is not sent to the server.
		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' This is InputOutput, so whatever text the caller holds in [error] is sent in, and the
		' procedure may read or replace it.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Variable-length output parameters need an explicit Size. A message longer than 4000
		' characters comes back cut to its first 4000.
		dbCommand.Parameters("@error").Size = 4000

		' A parameter whose value is Nothing is not sent at all. An empty debug is therefore sent
		' as DBNull.Value, so the procedure sees SQL NULL rather than a missing argument.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			' The timeout is read from ConfigManager on every call, so a configuration change
			' applies to the next execution.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			' Without a transaction the call runs on its own connection. With one, the procedure
			' runs inside the caller's transaction, and its work is committed or rolled back with
			' it.
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Return and output values can only be read once execution has completed, so these
			' reads must stay after ExecuteDataSet. If the value is DBNull, return_value keeps
			' whatever the caller passed in.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' If the procedure leaves @error NULL, [error] keeps the caller's original text. A
			' message from an earlier call survives unless the caller clears it first.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when no transaction was given. A transaction's
			' connection belongs to the caller and has to stay open until the caller commits or
			' rolls back.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region

#Region "GetDDAccountHead"


#Region "pr_de_GetDDAccountHead()"

	''' <summary>
	''' Overloaded pr_de_GetDDAccountHead() that call pr_de_GetDDAccountHead(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool))
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetDDAccountHead(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' No transaction and no connection name, so the call runs alone on the default configured
		' connection.
		Return pr_de_GetDDAccountHead(nothing, return_value, [error], debug, nothing)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetDDAccountHead() that call pr_de_GetDDAccountHead(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool), ConnectionStringName)
	''' </summary>
	''' <param name="connectionStringName"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetDDAccountHead(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
		' No transaction, so the call runs alone on the named connection. An empty name still
		' falls back to the default.
		Return pr_de_GetDDAccountHead(nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetDDAccountHead() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>


	Public Shared Function pr_de_GetDDAccountHead(transaction As DbTransaction , ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' Runs inside the caller's transaction and uses the default connection name.
		Return pr_de_GetDDAccountHead(transaction, return_value, [error], debug, nothing)
	End Function


	''' <summary>
	''' Overloaded pr_de_GetDDAccountHead() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetDDAccountHead(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' Same connection-name rule as pr_de_GetClientName: a null or empty name selects
		' ConfigManager.ConnectionStringName.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetDDAccountHead")
	

		' ReturnValue direction, so the incoming return_value is ignored and is only overwritten
		' when the procedure returns a non-null code.
		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' [error] is sent in as well as read back, and a reply longer than 4000 characters is cut
		' to 4000.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' Nothing would leave @debug unsent, so an empty debug goes as DBNull.Value.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			' With a transaction, the procedure joins the caller's unit of work instead of running
			' on its own.
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' These reads must come after execution. DBNull leaves the caller's values unchanged.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' The caller's transaction connection is never closed here.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region

#Region "GetDataFromOldAccountNo"


#Region "pr_de_GetDataFromOldAccountNo()"

	''' <summary>
	''' Overloaded pr_de_GetDataFromOldAccountNo() that call pr_de_GetDataFromOldAccountNo(Dbtransaction ,ref Nullable(of int),string,string,ref string,Nullable(of bool))
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="oldaccountnumber"></param>
	''' <param name="accounttypecode"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetDataFromOldAccountNo(ByRef return_value as Nullable(of Integer), oldaccountnumber as string, accounttypecode as string, ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' No transaction and the default connection. Both strings go through the null-to-DBNull
		' handling below.
		Return pr_de_GetDataFromOldAccountNo(nothing, return_value, oldaccountnumber, accounttypecode, [error], debug, nothing)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetDataFromOldAccountNo() that call pr_de_GetDataFromOldAccountNo(Dbtransaction ,ref Nullable(of int),string,string,ref string,Nullable(of bool), ConnectionStringName)
	''' </summary>
	''' <param name="connectionStringName"></param>
	''' <param name="return_value"></param>
	''' <param name="oldaccountnumber"></param>
	''' <param name="accounttypecode"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetDataFromOldAccountNo(ByRef return_value as Nullable(of Integer), oldaccountnumber as string, accounttypecode as string, ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
		' No transaction, on the named connection, or on the default one if the name is empty.
		Return pr_de_GetDataFromOldAccountNo(nothing, return_value, oldaccountnumber, accounttypecode, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetDataFromOldAccountNo() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="oldaccountnumber"></param>
	''' <param name="accounttypecode"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>


	Public Shared Function pr_de_GetDataFromOldAccountNo(transaction As DbTransaction , ByRef return_value as Nullable(of Integer), oldaccountnumber as string, accounttypecode as string, ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' Runs inside the caller's transaction on the default connection name.
		Return pr_de_GetDataFromOldAccountNo(transaction, return_value, oldaccountnumber, accounttypecode, [error], debug, nothing)
	End Function


	''' <summary>
	''' Overloaded pr_de_GetDataFromOldAccountNo() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="oldaccountnumber"></param>
	''' <param name="accounttypecode"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetDataFromOldAccountNo(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), oldaccountnumber as string, accounttypecode as string, ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' A null or empty connectionStringName selects ConfigManager.ConnectionStringName.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetDataFromOldAccountNo")
	

		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' Only Nothing is turned into SQL NULL. An empty string is sent as an empty string, so the
		' procedure can tell the two apart.
		If oldaccountnumber IsNot Nothing Then
			dbDatabase.AddParameter(dbCommand, "@OldAccountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, oldaccountnumber)
		Else
			dbDatabase.AddParameter(dbCommand, "@OldAccountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Input strings longer than Size are truncated before sending. A 60-character old account
		' number reaches the procedure as its first 50 characters.
		dbCommand.Parameters("@OldAccountNumber").Size = 50

		' As with the old account number, Nothing becomes NULL and an empty string stays empty.
		If accounttypecode IsNot Nothing Then
			dbDatabase.AddParameter(dbCommand, "@AccountTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, accounttypecode)
		Else
			dbDatabase.AddParameter(dbCommand, "@AccountTypeCode", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A 12-character account type code is sent as its first 10 characters.
		dbCommand.Parameters("@AccountTypeCode").Size = 10

		' [error] is InputOutput, so the caller's current text is sent in. Replies are limited to
		' 4000 characters.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' Nothing would leave @debug unsent, so an empty debug is passed as DBNull.Value.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			' A given transaction makes this lookup part of the caller's unit of work.
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Read only after execution. A DBNull result leaves return_value as the caller passed
			' it.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			' A NULL @error leaves the caller's previous text in place.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method ran without a transaction.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region

#Region "GetGAAccountHead"


#Region "pr_de_GetGAAccountHead()"

	''' <summary>
	''' Overloaded pr_de_GetGAAccountHead() that call pr_de_GetGAAccountHead(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool))
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetGAAccountHead(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' No transaction and the default connection.
		Return pr_de_GetGAAccountHead(nothing, return_value, [error], debug, nothing)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetGAAccountHead() that call pr_de_GetGAAccountHead(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool), ConnectionStringName)
	''' </summary>
	''' <param name="connectionStringName"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetGAAccountHead(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
		' No transaction, on the named connection, falling back to the default if the name is
		' empty.
		Return pr_de_GetGAAccountHead(nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetGAAccountHead() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>


	Public Shared Function pr_de_GetGAAccountHead(transaction As DbTransaction , ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' Runs inside the caller's transaction on the default connection name.
		Return pr_de_GetGAAccountHead(transaction, return_value, [error], debug, nothing)
	End Function


	''' <summary>
	''' Overloaded pr_de_GetGAAccountHead() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetGAAccountHead(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' A null or empty name selects ConfigManager.ConnectionStringName.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetGAAccountHead")
	

		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' [error] is sent in and read back, with replies cut to 4000 characters.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' An empty debug is sent as SQL NULL, because a Nothing value would not be sent at all.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Read after execution. DBNull leaves return_value unchanged.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection this method used on its own is closed. A transaction's connection
			' stays with the caller.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region

#Region "GetGAAccountNumber"


#Region "pr_de_GetGAAccountNumber()"

	''' <summary>
	''' Overloaded pr_de_GetGAAccountNumber() that call pr_de_GetGAAccountNumber(Dbtransaction ,ref Nullable(of int),Nullable(of int),string,Nullable(of int),ref string,Nullable(of bool))
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="accountheadid"></param>
	''' <param name="successflag"></param>
	''' <param name="userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetGAAccountNumber(ByRef return_value as Nullable(of Integer), accountheadid as Nullable(of Integer), successflag as string, userid as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' No transaction and the default connection. Empty nullable arguments are sent as SQL
		' NULL.
		Return pr_de_GetGAAccountNumber(nothing, return_value, accountheadid, successflag, userid, [error], debug, nothing)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetGAAccountNumber() that call pr_de_GetGAAccountNumber(Dbtransaction ,ref Nullable(of int),Nullable(of int),string,Nullable(of int),ref string,Nullable(of bool), ConnectionStringName)
	''' </summary>
	''' <param name="connectionStringName"></param>
	''' <param name="return_value"></param>
	''' <param name="accountheadid"></param>
	''' <param name="successflag"></param>
	''' <param name="userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetGAAccountNumber(ByRef return_value as Nullable(of Integer), accountheadid as Nullable(of Integer), successflag as string, userid as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
		' No transaction, on the named connection, or on the default one when the name is empty.
		Return pr_de_GetGAAccountNumber(nothing, return_value, accountheadid, successflag, userid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetGAAccountNumber() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="accountheadid"></param>
	''' <param name="successflag"></param>
	''' <param name="userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>


	Public Shared Function pr_de_GetGAAccountNumber(transaction As DbTransaction , ByRef return_value as Nullable(of Integer), accountheadid as Nullable(of Integer), successflag as string, userid as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' Runs inside the caller's transaction, so anything the procedure writes is committed or
		' rolled back with that transaction.
		Return pr_de_GetGAAccountNumber(transaction, return_value, accountheadid, successflag, userid, [error], debug, nothing)
	End Function


	''' <summary>
	''' Overloaded pr_de_GetGAAccountNumber() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="accountheadid"></param>
	''' <param name="successflag"></param>
	''' <param name="userid"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetGAAccountNumber(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), accountheadid as Nullable(of Integer), successflag as string, userid as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' A null or empty name selects ConfigManager.ConnectionStringName.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetGAAccountNumber")
	

		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' An accountheadid without a value is sent as SQL NULL, not as 0.
		If accountheadid.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountheadid)
		Else
			dbDatabase.AddParameter(dbCommand, "@AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' Only Nothing becomes NULL. An empty successflag is sent as an empty string.
		If successflag IsNot Nothing Then
			dbDatabase.AddParameter(dbCommand, "@SuccessFlag", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, successflag)
		Else
			dbDatabase.AddParameter(dbCommand, "@SuccessFlag", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' A successflag longer than 50 characters is truncated to its first 50 before sending.
		dbCommand.Parameters("@SuccessFlag").Size = 50

		' A userid without a value is sent as SQL NULL, not as 0.
		If userid.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, userid)
		Else
			dbDatabase.AddParameter(dbCommand, "@UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' [error] is InputOutput, so the caller's text is sent in. Replies are limited to 4000
		' characters.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' An empty debug is sent as DBNull.Value so that the parameter is still supplied.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			' With a transaction, the procedure's work is committed or rolled back together with
			' the caller's other work.
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Return and output values are only available after execution. DBNull leaves the
			' caller's values as they were.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' The transaction's connection is left open for the caller to commit or roll back.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region

#Region "GetGAEmployee"


#Region "pr_de_GetGAEmployee()"

	''' <summary>
	''' Overloaded pr_de_GetGAEmployee() that call pr_de_GetGAEmployee(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool))
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetGAEmployee(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' No transaction and the default connection.
		Return pr_de_GetGAEmployee(nothing, return_value, [error], debug, nothing)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetGAEmployee() that call pr_de_GetGAEmployee(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool), ConnectionStringName)
	''' </summary>
	''' <param name="connectionStringName"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetGAEmployee(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
		' No transaction, on the named connection, falling back to the default if the name is
		' empty.
		Return pr_de_GetGAEmployee(nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetGAEmployee() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>


	Public Shared Function pr_de_GetGAEmployee(transaction As DbTransaction , ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' Runs inside the caller's transaction on the default connection name.
		Return pr_de_GetGAEmployee(transaction, return_value, [error], debug, nothing)
	End Function


	''' <summary>
	''' Overloaded pr_de_GetGAEmployee() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetGAEmployee(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' A null or empty name selects ConfigManager.ConnectionStringName.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetGAEmployee")
	

		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' [error] is sent in and read back, cut to 4000 characters.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' An empty debug becomes SQL NULL, because a Nothing value would not be sent.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Read only after execution. DBNull leaves return_value unchanged.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' Closes only a connection that this call used without a transaction.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region

#Region "GetLAAccountHead"


#Region "pr_de_GetLAAccountHead()"

	''' <summary>
	''' Overloaded pr_de_GetLAAccountHead() that call pr_de_GetLAAccountHead(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool))
	''' </summary>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetLAAccountHead(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' No transaction and the default connection.
		Return pr_de_GetLAAccountHead(nothing, return_value, [error], debug, nothing)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetLAAccountHead() that call pr_de_GetLAAccountHead(Dbtransaction ,ref Nullable(of int),ref string,Nullable(of bool), ConnectionStringName)
	''' </summary>
	''' <param name="connectionStringName"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	Public Shared Function pr_de_GetLAAccountHead(ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
		' No transaction, on the named connection, falling back to the default if the name is
		' empty.
		Return pr_de_GetLAAccountHead(nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Overloaded pr_de_GetLAAccountHead() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>


	Public Shared Function pr_de_GetLAAccountHead(transaction As DbTransaction , ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean)) as DataSet
		' Runs inside the caller's transaction on the default connection name.
		Return pr_de_GetLAAccountHead(transaction, return_value, [error], debug, nothing)
	End Function


	''' <summary>
	''' Overloaded pr_de_GetLAAccountHead() that takes the transaction object as parameter and internally calls the execute dataset method
	''' </summary>
	''' <param name="transaction"></param>
	''' <param name="return_value"></param>
	''' <param name="error"></param>
	''' <param name="debug"></param>
	''' <returns></returns>

	
	Public Shared Function pr_de_GetLAAccountHead(transaction As DbTransaction, ByRef return_value as Nullable(of Integer), ByRef [error] as string, debug as Nullable(of Boolean), connectionStringName As String) as DataSet
	
		' A null or empty name selects ConfigManager.ConnectionStringName.
		Dim dbDatabase As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			dbDatabase = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			dbDatabase = DatabaseFactory.CreateDatabase(connectionStringName)
		End If


	
		Dim dbCommand As DbCommand = dbDatabase.GetStoredProcCommand("pr_de_GetLAAccountHead")
	

		dbDatabase.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)	

		' [error] is InputOutput, with replies limited to 4000 characters.
		dbDatabase.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		dbCommand.Parameters("@error").Size = 4000

		' An empty debug is sent as DBNull.Value so that the procedure receives NULL.
		If debug.HasValue Then
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			dbDatabase.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim dataSetReturnValue As DataSet
			If transaction Is Nothing Then
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand)
			Else
				dataSetReturnValue = dbDatabase.ExecuteDataSet(dbCommand, transaction)
			End If
			
			' Read after execution. A DBNull return code leaves the caller's value in place.
			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
				return_value = CType(dbDatabase.GetParameterValue(dbCommand, "@RETURN_VALUE"), Nullable(Of Integer))
			End If

			If Not IsDBNull(dbDatabase.GetParameterValue(dbCommand, "@error")) Then
				[error] = CType(dbDatabase.GetParameterValue(dbCommand, "@error"), String)
			End If

			Return dataSetReturnValue
	
		Catch ex As Exception
			Throw ex
		Finally
			' A transaction's connection belongs to the caller and is not closed here.
			If transaction Is Nothing Then
				If dbCommand.Connection IsNot Nothing Then
					If dbCommand.Connection.State = ConnectionState.Open Then
						dbCommand.Connection.Close()
					End If
				End If
			End If
		End Try 

	End Function

#End Region

#End Region


End Class
