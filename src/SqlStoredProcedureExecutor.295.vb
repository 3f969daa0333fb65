' Wraps several stored procedures as shared functions. Each one returns the procedure's result
' sets in a DataSet and passes scalar outputs back through ByRef arguments. For each procedure,
' the shorter overloads fill in Nothing for the transaction or the connection string name and
' forward to a longer overload. The longest overload does the work: it resolves a Database through
' Enterprise Library's DatabaseFactory, builds a stored-procedure command and adds the
' return-value, input and input/output parameters. It then runs the command with or without the
' caller's transaction, copies non-null output values into the ByRef arguments, and closes the
' connection only when no transaction was supplied. The default connection string name and the
' command timeout come from ConfigManager.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_x_r_GetModificationLogTableName"
	''' <summary>
	''' Passes Nothing as the transaction, so the full overload runs on a connection it manages
	''' itself and closes it afterward. return_value and [error] are ByRef, so values the full
	''' overload writes reach this caller.
	''' </summary>
	Public Shared Function pr_x_r_GetModificationLogTableName(ByRef return_value As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
		 Return pr_x_r_GetModificationLogTableName(nothing, return_value, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Passes Nothing as the connection string name, so the Database is resolved from the
	''' ConfigManager default. The command still executes on the supplied transaction's connection.
	''' </summary>
	Public Shared Function pr_x_r_GetModificationLogTableName( transaction As DbTransaction, ByRef return_value As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetModificationLogTableName(transaction, return_value, [error], debug, nothing)
	End Function

	''' <summary>
	''' Builds and runs the command, then copies outputs back. Output arguments are only written
	''' after a successful execution, so on an exception they keep the values the caller passed in.
	''' </summary>
	Public Shared Function pr_x_r_GetModificationLogTableName( transaction As DbTransaction, ByRef return_value As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet	

		Dim db as Database
		' IsNullOrEmpty treats Nothing and "" alike, so passing either one selects
		' ConfigManager.ConnectionStringName.
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As System.Data.Common.DbCommand
		
		' GetStoredProcCommand marks the command as a stored procedure call, so the text must be
		' exactly the procedure's name and no SQL statement.
		cmd = db.GetStoredProcCommand("pr_x_r_GetModificationLogTableName")
		
		' With ReturnValue direction, the value passed in is not sent to the procedure. The
		' parameter only receives the procedure's RETURN status after execution.
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' InputOutput sends the caller's current [error] text in and receives whatever the
		' procedure leaves in @error.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Variable-length output parameters need an explicit Size, and 4000 caps how much text
		' @error can carry back.
		cmd.Parameters("@error").Size = 4000
		
		
		' A Nullable with no value is turned into DBNull.Value, so @Debug is always present on the
		' command, either as the caller's Boolean or as NULL.
		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Dim retValue As System.Data.DataSet
		
		Try
			' The timeout comes from configuration and is set just before execution, so it applies
			' only to this command.
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			' Without a transaction, Enterprise Library opens a connection for this call. With
			' one, the command runs on the transaction's connection and takes part in it, so the
			' caller controls commit or rollback.
			If transaction Is Nothing Then
				retValue = db.ExecuteDataSet(cmd)
			Else
				retValue = db.ExecuteDataSet(cmd, transaction)
			End If
			
			' Output values are only readable after ExecuteDataSet has finished, which is why this
			' copy follows execution. The DBNull check keeps the caller's prior value: if
			' return_value came in as 5 and the procedure yields NULL, return_value stays 5.
			If  Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				' The boxed Int32 from the parameter unboxes into Integer? for the ByRef argument.
				return_value =CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			
			' If the caller passed [error] = "" and the procedure leaves @error NULL, [error]
			' remains "".
			If  Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If
			
			Return retValue
			
		Catch exception As Exception
			' Propagates any failure to the caller after the Finally block has run; no ByRef
			' output is updated on this path.
			Throw exception			
		Finally
			' The connection is closed only when this method owns it. A transaction's connection
			' must stay open for the caller to commit or roll back.
			If transaction Is Nothing Then
				If  Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region
#Region "pr_x_r_GetNPAAnnexure2Detail"
	''' <summary>
	''' Supplies Nothing for both the transaction and the connection string name, so this call uses
	''' the default database and its own connection.
	''' </summary>
	Public Shared Function pr_x_r_GetNPAAnnexure2Detail(ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPAAnnexure2Detail(nothing, return_value, p_date, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNPAAnnexure2Detail(ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
		 Return pr_x_r_GetNPAAnnexure2Detail(nothing, return_value, p_date, [error], debug, connectionStringName)
	End Function

	''' <summary>
	''' Runs on the caller's transaction, with the Database resolved from the configured default
	''' name.
	''' </summary>
	Public Shared Function pr_x_r_GetNPAAnnexure2Detail( transaction As DbTransaction, ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPAAnnexure2Detail(transaction, return_value, p_date, [error], debug, nothing)
	End Function

	''' <summary>
	''' Follows the same build, execute, copy-back and close sequence as
	''' pr_x_r_GetModificationLogTableName, with one extra date input.
	''' </summary>
	Public Shared Function pr_x_r_GetNPAAnnexure2Detail( transaction As DbTransaction, ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet	

		Dim db as Database
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As System.Data.Common.DbCommand
		
		cmd = db.GetStoredProcCommand("pr_x_r_GetNPAAnnexure2Detail")
		
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' p_date with no value is sent as NULL. Otherwise its DateTime goes to @p_Date unchanged.
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' @error again travels both ways, and it is limited to 4000 characters by the Size set on
		' the next line.
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		
		
		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Dim retValue As System.Data.DataSet
		
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				retValue = db.ExecuteDataSet(cmd)
			Else
				retValue = db.ExecuteDataSet(cmd, transaction)
			End If
			
			' Only @RETURN_VALUE and @error are read back here; @p_Date is input-only and is not
			' copied out.
			If  Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value =CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If
			
			Return retValue
			
		Catch exception As Exception
			Throw exception			
		Finally
			' The cleanup matches the other wrappers, so a caller-supplied transaction keeps its
			' connection open after this call.
			If transaction Is Nothing Then
				If  Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region
#Region "pr_x_r_GetNPACalculationDate"
	''' <summary>
	''' Returns the DataSet and fills return_value, return_query and [error]. p_accountheadid is the
	''' only input besides debug.
	''' </summary>
	Public Shared Function pr_x_r_GetNPACalculationDate(ByRef return_value As System.Int32?, ByRef return_query As System.String, ByVal p_accountheadid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPACalculationDate(nothing, return_value, return_query, p_accountheadid, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNPACalculationDate(ByRef return_value As System.Int32?, ByRef return_query As System.String, ByVal p_accountheadid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
		 Return pr_x_r_GetNPACalculationDate(nothing, return_value, return_query, p_accountheadid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_r_GetNPACalculationDate( transaction As DbTransaction, ByRef return_value As System.Int32?, ByRef return_query As System.String, ByVal p_accountheadid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPACalculationDate(transaction, return_value, return_query, p_accountheadid, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNPACalculationDate( transaction As DbTransaction, ByRef return_value As System.Int32?, ByRef return_query As System.String, ByVal p_accountheadid As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet	

		Dim db as Database
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As System.Data.Common.DbCommand
		
		cmd = db.GetStoredProcCommand("pr_x_r_GetNPACalculationDate")
		
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' The caller's current return_query is sent in, and after execution it is replaced only if
		' the procedure leaves a non-NULL value.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		' Sets the same 4000-character cap as @error, so longer text cannot be carried back
		' through @Return_Query.
		cmd.Parameters("@Return_Query").Size = 4000
		
		' For example, p_accountheadid = 12 sends 12 to @p_AccountHeadId, while Nothing sends
		' NULL.
		If p_accountheadid.HasValue Then
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		
		
		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Dim retValue As System.Data.DataSet
		
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				retValue = db.ExecuteDataSet(cmd)
			Else
				retValue = db.ExecuteDataSet(cmd, transaction)
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value =CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			
			' @Return_Query is copied back between the return value and the error text. Each
			' output is checked for DBNull on its own, so one NULL output does not stop the others
			' from being copied.
			If  Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), System.String)
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If
			
			Return retValue
			
		Catch exception As Exception
			Throw exception			
		Finally
			If transaction Is Nothing Then
				If  Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region
#Region "pr_x_r_GetNPAClass"
	''' <summary>
	''' Has the same output shape as pr_x_r_GetNPACalculationDate but no input filter other than
	''' debug.
	''' </summary>
	Public Shared Function pr_x_r_GetNPAClass(ByRef return_value As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPAClass(nothing, return_value, return_query, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNPAClass(ByRef return_value As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
		 Return pr_x_r_GetNPAClass(nothing, return_value, return_query, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_r_GetNPAClass( transaction As DbTransaction, ByRef return_value As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPAClass(transaction, return_value, return_query, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNPAClass( transaction As DbTransaction, ByRef return_value As System.Int32?, ByRef return_query As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet	

		Dim db as Database
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As System.Data.Common.DbCommand
		
		cmd = db.GetStoredProcCommand("pr_x_r_GetNPAClass")
		
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' @Return_Query is input/output here too, so a non-empty value passed in by the caller
		' reaches the procedure.
		db.AddParameter(cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, return_query)
		cmd.Parameters("@Return_Query").Size = 4000
		
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		
		
		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Dim retValue As System.Data.DataSet
		
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				retValue = db.ExecuteDataSet(cmd)
			Else
				retValue = db.ExecuteDataSet(cmd, transaction)
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value =CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			
			' A NULL @Return_Query leaves the caller's return_query unchanged rather than setting
			' it to Nothing.
			If  Not IsDBNull(db.GetParameterValue(cmd, "@Return_Query")) Then
				return_query = CType(db.GetParameterValue(cmd, "@Return_Query"), System.String)
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If
			
			Return retValue
			
		Catch exception As Exception
			Throw exception			
		Finally
			If transaction Is Nothing Then
				If  Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region
#Region "pr_x_r_GetNPADetailProvision"
	''' <summary>
	''' Takes three optional filters, a class id, an account head id and a date. Each one that is
	''' Nothing reaches the procedure as NULL.
	''' </summary>
	Public Shared Function pr_x_r_GetNPADetailProvision(ByRef return_value As System.Int32?, ByVal p_npaclassmasterid As System.Int32?, ByVal p_accountheadid As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPADetailProvision(nothing, return_value, p_npaclassmasterid, p_accountheadid, p_date, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNPADetailProvision(ByRef return_value As System.Int32?, ByVal p_npaclassmasterid As System.Int32?, ByVal p_accountheadid As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
		 Return pr_x_r_GetNPADetailProvision(nothing, return_value, p_npaclassmasterid, p_accountheadid, p_date, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_r_GetNPADetailProvision( transaction As DbTransaction, ByRef return_value As System.Int32?, ByVal p_npaclassmasterid As System.Int32?, ByVal p_accountheadid As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNPADetailProvision(transaction, return_value, p_npaclassmasterid, p_accountheadid, p_date, [error], debug, nothing)
	End Function

	''' <summary>
	''' Each Nullable input is converted separately, so any mix of supplied and missing filters is
	''' possible. For example, class 3, no account head and a date send 3, NULL and that date.
	''' </summary>
	Public Shared Function pr_x_r_GetNPADetailProvision( transaction As DbTransaction, ByRef return_value As System.Int32?, ByVal p_npaclassmasterid As System.Int32?, ByVal p_accountheadid As System.Int32?, ByVal p_date As System.DateTime?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet	

		Dim db as Database
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As System.Data.Common.DbCommand
		
		cmd = db.GetStoredProcCommand("pr_x_r_GetNPADetailProvision")
		
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		' The HasValue test is needed because passing an empty Nullable directly would not produce
		' DBNull.Value for the parameter.
		If p_npaclassmasterid.HasValue Then
			db.AddParameter(cmd, "@p_NpaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_npaclassmasterid)
		Else
			db.AddParameter(cmd, "@p_NpaClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_accountheadid.HasValue Then
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		
		
		If debug.HasValue Then
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Dim retValue As System.Data.DataSet
		
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				retValue = db.ExecuteDataSet(cmd)
			Else
				retValue = db.ExecuteDataSet(cmd, transaction)
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value =CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			
			' Only the return status and @error come back; the three filters are input-only.
			If  Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If
			
			Return retValue
			
		Catch exception As Exception
			Throw exception			
		Finally
			' Connection cleanup again depends only on whether a transaction was passed in, not on
			' whether execution succeeded.
			If transaction Is Nothing Then
				If  Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region
#Region "pr_x_r_GetNotesAvg"
	''' <summary>
	''' Takes a date and an Integer type code as optional inputs, along with the usual return_value,
	''' [error] and debug arguments.
	''' </summary>
	Public Shared Function pr_x_r_GetNotesAvg(ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByVal p_type As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNotesAvg(nothing, return_value, p_date, p_type, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNotesAvg(ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByVal p_type As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet
		 Return pr_x_r_GetNotesAvg(nothing, return_value, p_date, p_type, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_x_r_GetNotesAvg( transaction As DbTransaction, ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByVal p_type As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetNotesAvg(transaction, return_value, p_date, p_type, [error], debug, nothing)
	End Function

	Public Shared Function pr_x_r_GetNotesAvg( transaction As DbTransaction, ByRef return_value As System.Int32?, ByVal p_date As System.DateTime?, ByVal p_type As System.Int32?, ByRef [error] As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet	

		Dim db as Database
		If string.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim cmd As System.Data.Common.DbCommand
		
		cmd = db.GetStoredProcCommand("pr_x_r_GetNotesAvg")
		
		db.AddParameter(cmd,"@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		
		If p_date.HasValue Then
			db.AddParameter(cmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
		Else
			db.AddParameter(cmd, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' p_type with no value is sent as NULL. A supplied value such as 2 is passed through to
		' @p_type unchanged.
		If p_type.HasValue Then
			db.AddParameter(cmd, "@p_type", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_type)
		Else
			db.AddParameter(cmd, "@p_type", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		cmd.Parameters("@error").Size = 4000
		
		
		' Debug handling is the same as in the other wrappers, but under the lower-case name
		' @debug.
		If debug.HasValue Then
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Dim retValue As System.Data.DataSet
		
		Try
			cmd.CommandTimeout = ConfigManager.CommandTimeOut
			If transaction Is Nothing Then
				retValue = db.ExecuteDataSet(cmd)
			Else
				retValue = db.ExecuteDataSet(cmd, transaction)
			End If
			
			' The return status is copied only when non-NULL, so the caller's prior return_value
			' survives a NULL result.
			If  Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
				return_value =CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Integer))
			End If
			
			If  Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
				[error] = CType(db.GetParameterValue(cmd, "@error"), System.String)
			End If
			
			Return retValue
			
		Catch exception As Exception
			Throw exception			
		Finally
			If transaction Is Nothing Then
				If  Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
					cmd.Connection.Close()
				End If
			End If
		End Try
	End Function
#End Region
#Region "pr_x_r_GetOSS6Report"
	''' <summary>
	''' Forwards with Nothing for the transaction and Nothing for the connection string name.
	''' criteria is an ordinary String, so it is passed on as given, including when it is Nothing.
	''' </summary>
	Public Shared Function pr_x_r_GetOSS6Report(ByRef return_value As System.Int32?, ByVal month As System.Int32?, ByVal year As System.Int32?, ByVal criteria As System.String, ByRef [error] As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet
		 Return pr_x_r_GetOSS6Report(nothing, return_value, month, year, criteria, [error], debug, nothing)
	End Function
#End Region

End Class
