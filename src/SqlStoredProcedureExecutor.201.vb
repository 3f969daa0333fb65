' Runs a set of stored procedures through the Enterprise Library Database abstraction, each
' exposed as shared functions that return the procedure's result sets as a DataSet. Each
' procedure's return code and its @error text are copied back into the caller's ByRef arguments.
' For each procedure, the shorter overloads fill in Nothing for the transaction and/or the
' connection string name and forward to the full overload. The full overload chooses a database,
' adds the parameters, applies ConfigManager.CommandTimeOut, and runs either on its own connection
' or inside the caller's transaction. When no transaction is given, the Finally block closes any
' connection the command still holds open.
Imports Microsoft.VisualBasic
Imports System
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor


#Region "Generated Methods - pr_sh_GetNomineeDetailsReport"

	''' <summary>
	''' Sends two optional member numbers to pr_sh_GetNomineeDetailsReport. With a transaction, the
	''' command runs on that transaction's connection, and the connection is left open for the
	''' caller to commit or roll back. Without one, the library manages the connection, and the
	''' Finally block closes it if it is still open.
	''' </summary>
	Public Shared Function pr_sh_GetNomineeDetailsReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_memberno As Nullable(Of Int32), ByVal p_memberno1 As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           ' A null or empty name falls back to ConfigManager.ConnectionStringName, so forwarding
           ' overloads that pass Nothing always reach the configured default database.
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		' The parameter names added below must match the procedure's declared parameter names,
		' because they are bound by name.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetNomineeDetailsReport")
		' The value passed in for a ReturnValue parameter is not sent to the server; it is only
		' read back after execution.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An empty Nullable is sent as DBNull.Value, so the procedure receives SQL NULL rather
		' than a missing parameter. For example, p_memberno = Nothing sends @p_MemberNo = NULL.
		If p_memberno.HasValue Then
			db.AddParameter(dbCommand, "@p_MemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_memberno)
		Else
			db.AddParameter(dbCommand, "@p_MemberNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The second member number is handled the same way and independently, so either, both or
		' neither may be NULL.
		If p_memberno1.HasValue Then
			db.AddParameter(dbCommand, "@p_MemberNo1", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_memberno1)
		Else
			db.AddParameter(dbCommand, "@p_MemberNo1", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error is InputOutput: the caller's current string goes in, and whatever the procedure
		' leaves in it is read back after the call.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' A variable-length output parameter needs an explicit size. 4000 caps the text that can come
' back, so a longer message from the procedure would not arrive whole.
dbCommand.Parameters("@error").Size = 4000
		' When debug has no value it is sent as NULL, leaving the procedure's own handling of NULL
		' to decide the behaviour.
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			' The timeout comes from configuration on every call, so changing
			' ConfigManager.CommandTimeOut affects all procedures in this class at once.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction, the Database supplies its own connection. With one, the
			' command joins the caller's unit of work and sees its uncommitted changes.
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               ' Output and return values are only available after execution. If the return is
               ' DBNull, return_value keeps whatever the caller passed in; for example, 5 stays 5.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   ' GetParameterValue returns Object, which is converted implicitly to
                   ' Nullable(Of Int32). That conversion relies on Option Strict being off.
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               ' A NULL @error leaves the caller's string unchanged, so text passed in survives a
               ' call in which the procedure sets nothing.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' A connection that belongs to the caller's transaction is not closed here, because
			' closing it would end that transaction before the caller commits. The Nothing check
			' guards commands that never received a connection.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetOccupationWiseDetailsReport"

	''' <summary>
	''' Uses the default connection string and no transaction.
	''' </summary>
	Public Shared Function pr_sh_GetOccupationWiseDetailsReport(ByRef return_value As Nullable(Of Int32), ByVal p_occupation As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetOccupationWiseDetailsReport(Nothing, return_value, p_occupation, [error], debug, Nothing)
	End Function

	''' <summary>
	''' No transaction. A null or empty connectionStringName still falls back to the configured
	''' default.
	''' </summary>
	Public Shared Function pr_sh_GetOccupationWiseDetailsReport(ByRef return_value As Nullable(Of Int32), ByVal p_occupation As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_sh_GetOccupationWiseDetailsReport(Nothing, return_value, p_occupation, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs inside the given transaction on the default connection string. Passing Nothing for
	''' transaction behaves like the first overload.
	''' </summary>
	Public Shared Function pr_sh_GetOccupationWiseDetailsReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_occupation As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetOccupationWiseDetailsReport(transaction, return_value, p_occupation, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Same flow as the nominee report, with a single optional occupation code as the only business
	''' input.
	''' </summary>
	Public Shared Function pr_sh_GetOccupationWiseDetailsReport(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_occupation As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		' The procedure name string is what the server resolves, so the function name and this
		' literal must stay in step.
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetOccupationWiseDetailsReport")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An empty p_occupation is sent as NULL; a value such as 3 is sent as @p_occupation = 3.
		If p_occupation.HasValue Then
			db.AddParameter(dbCommand, "@p_occupation", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_occupation)
		Else
			db.AddParameter(dbCommand, "@p_occupation", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's error string is sent in and replaced only if the procedure returns a
		' non-NULL value.
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			' Setting the timeout inside Try means a failure here still reaches the Finally
			' cleanup.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               ' The return code is copied back only when it is not NULL, which matches the rule
               ' used for every procedure in this class.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method supplied it, never the caller's
			' transaction connection.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetParameterSetting"

	Public Shared Function pr_sh_GetParameterSetting(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetParameterSetting(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Forwards without a transaction to the named database, or to the configured default if the
	''' name is empty.
	''' </summary>
	Public Shared Function pr_sh_GetParameterSetting(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_sh_GetParameterSetting(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Forwards with the caller's transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_sh_GetParameterSetting(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetParameterSetting(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full overload: chooses the database, binds the three common parameters and executes.
	''' </summary>
	Public Shared Function pr_sh_GetParameterSetting(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetParameterSetting")
		' The parameter order does not matter for named binding, but every procedure here declares
		' @RETURN_VALUE first.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' The same 4000-character cap applies to the @error text returned by this procedure.
dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' A Nothing transaction selects the standalone execution path.
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               ' Output values are read only after ExecuteDataSet has consumed all result sets.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' Skipped for transactional calls, so the caller keeps ownership of the open
			' connection.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetPinNo"

	''' <summary>
	''' pr_sh_GetPinNo has no inputs beyond the common three. Forwards with no transaction and the
	''' default database.
	''' </summary>
	Public Shared Function pr_sh_GetPinNo(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetPinNo(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Forwards with an explicit connection string name and no transaction.
	''' </summary>
	Public Shared Function pr_sh_GetPinNo(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_sh_GetPinNo(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Forwards with the caller's transaction on the default connection string.
	''' </summary>
	Public Shared Function pr_sh_GetPinNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetPinNo(transaction, return_value, [error], debug, Nothing)
	End Function

	Public Shared Function pr_sh_GetPinNo(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetPinNo")
		' The ReturnValue parameter gets its integer back from the procedure's RETURN statement.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			' The command timeout is applied before choosing the execution path, so both
			' standalone and transactional runs use it.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               ' CType converts the non-NULL Object result to String before assigning it to the
               ' ByRef argument.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when the command ran outside a caller's transaction.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetRelation"

	''' <summary>
	''' pr_sh_GetRelation also has no inputs beyond the common three. Forwards with defaults for
	''' transaction and connection.
	''' </summary>
	Public Shared Function pr_sh_GetRelation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetRelation(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Forwards with the named connection and no transaction.
	''' </summary>
	Public Shared Function pr_sh_GetRelation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_sh_GetRelation(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Forwards with the caller's transaction and the default connection.
	''' </summary>
	Public Shared Function pr_sh_GetRelation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetRelation(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full overload for pr_sh_GetRelation, built the same way as the other procedures without
	''' business inputs.
	''' </summary>
	Public Shared Function pr_sh_GetRelation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetRelation")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' The @error size must be set after AddParameter, because it is looked up by name in the command's
' Parameters collection.
dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Either branch returns a newly filled DataSet holding one table per result set the
			' procedure produces.
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               ' A NULL @error is treated as "no message", and the caller's string stays as it
               ' was.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' In transactional calls the connection is left open for the caller.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetReportHeaderDetail"

	''' <summary>
	''' pr_sh_GetReportHeaderDetail takes no business input. Forwards with no transaction and the
	''' default database.
	''' </summary>
	Public Shared Function pr_sh_GetReportHeaderDetail(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetReportHeaderDetail(Nothing, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Forwards with the named connection, or the default if the name is empty.
	''' </summary>
	Public Shared Function pr_sh_GetReportHeaderDetail(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_sh_GetReportHeaderDetail(Nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Forwards with the caller's transaction on the default connection.
	''' </summary>
	Public Shared Function pr_sh_GetReportHeaderDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetReportHeaderDetail(transaction, return_value, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Full overload for pr_sh_GetReportHeaderDetail. Its result sets and output handling follow
	''' the shared pattern.
	''' </summary>
	Public Shared Function pr_sh_GetReportHeaderDetail(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetReportHeaderDetail")
		' The caller's return_value is supplied only as the parameter's initial value; the server
		' does not read it.
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			' ConfigManager.CommandTimeOut is read at call time, so a changed setting takes effect
			' on the next call.
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               ' The @error text is copied back only when it is non-NULL, as in the other
               ' procedures.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' Any connection this method opened is released here, even when execution throws.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetShareAllotment"

	''' <summary>
	''' pr_sh_GetShareAllotment takes one optional member id. Forwards with no transaction and the
	''' default database.
	''' </summary>
	Public Shared Function pr_sh_GetShareAllotment(ByRef return_value As Nullable(Of Int32), ByVal p_memberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetShareAllotment(Nothing, return_value, p_memberid, [error], debug, Nothing)
	End Function

	''' <summary>
	''' Forwards with the named connection and no transaction.
	''' </summary>
	Public Shared Function pr_sh_GetShareAllotment(ByRef return_value As Nullable(Of Int32), ByVal p_memberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
		Return pr_sh_GetShareAllotment(Nothing, return_value, p_memberid, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Forwards with the caller's transaction on the default connection.
	''' </summary>
	Public Shared Function pr_sh_GetShareAllotment(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_memberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetShareAllotment(transaction, return_value, p_memberid, [error], debug, Nothing)
	End Function

	Public Shared Function pr_sh_GetShareAllotment(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_memberid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
           Dim db As Database = Nothing
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If
		
		Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_sh_GetShareAllotment")
		db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' An empty p_memberid is sent as NULL; a value such as 42 is sent as @p_memberId = 42.
		If p_memberid.HasValue Then
			db.AddParameter(dbCommand, "@p_memberId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_memberid)
		Else
			db.AddParameter(dbCommand, "@p_memberId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
' The returned @error text is capped at 4000 characters, as in the other procedures.
dbCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Dim returnDataSet As DataSet 
		Try
			dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
			' Passing a transaction makes the allotment read see that transaction's uncommitted
			' changes.
			If transaction Is Nothing Then
				returnDataSet = db.ExecuteDataSet(dbCommand)
			Else
				returnDataSet = db.ExecuteDataSet(dbCommand, transaction)
			End If
               ' A DBNull return code leaves the caller's return_value untouched.
               If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                   return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
               End If


               If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                   [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
               End If


               Return returnDataSet
		Catch ex As Exception
			Throw ex
		Finally
			' The caller's transaction connection is not closed here.
			If transaction Is Nothing Then
				If (Not (dbCommand.Connection) Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
					dbCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

#End Region

#Region "Generated Methods - pr_sh_GetShareBalanceRegister"

	''' <summary>
	''' Takes a member-number range and an as-on date, each optional. Forwards with Nothing for both
	''' the transaction and the connection string name.
	''' </summary>
	Public Shared Function pr_sh_GetShareBalanceRegister(ByRef return_value As Nullable(Of Int32), ByVal p_frommemberno As Nullable(Of Int32), ByVal p_tomemberno As Nullable(Of Int32), ByVal p_asondate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
		Return pr_sh_GetShareBalanceRegister(Nothing, return_value, p_frommemberno, p_tomemberno, p_asondate, [error], debug, Nothing)
	End Function


#End Region

End Class
