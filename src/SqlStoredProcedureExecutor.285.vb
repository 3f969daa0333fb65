' Wraps named SQL Server stored procedures so callers get back a DataSet plus the procedure's
' return code and an error message. Each procedure has a group of overloads: the shorter ones fill
' in Nothing for the transaction and/or the connection string name and hand off to the fullest
' form. The fullest form picks a Database from the factory and builds a stored-procedure command.
' It binds each argument, runs the command inside or outside the caller's transaction, and copies
' the output values back through ByRef arguments. Every procedure takes the same trailing @error
' (InputOutput, 4000 characters) and @debug (Boolean) parameters.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data



Partial Public Class SqlStoredProcedureExecutor
	
	Public Shared Function pr_x_getYearPartOnly(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_financialyearid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		' A null or empty name falls back to the configured default, so passing Nothing and
		' passing "" both reach the same database.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		' The command text is the procedure name as it stands, so a renamed procedure breaks only
		' at execution time.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getYearPartOnly")
		' With direction ReturnValue the value passed in is ignored by ADO.NET; only what the
		' procedure returns is read back after execution.
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable with no value is sent as DBNull.Value, meaning SQL NULL. A parameter whose
		' Value is Nothing would be treated as not supplied, and the procedure would reject it
		' unless it declares a default.
		If p_financialyearid IsNot Nothing Then
			db.AddParameter(command, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
		Else
			db.AddParameter(command, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' [error] travels both ways: the caller's current text goes in, and whatever the procedure
		' leaves in @error comes back out.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size before execution. Here 4000
		' bounds how many characters of the message can come back.
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' Only execution and reading the outputs sit in the Try block. A failure while resolving
		' the database or binding parameters escapes before the Finally block exists for it.
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet
			' Without a transaction the library runs the command on its own connection. With one,
			' it runs on the transaction's connection, so the work commits or rolls back with the
			' caller's other statements.
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If
			' Output values are read only after ExecuteDataSet returns, because ADO.NET fills them
			' in once the results are consumed. On DBNull the caller's prior value is left in
			' place rather than cleared.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			
			' The same rule applies to the message: a NULL @error leaves [error] holding whatever
			' the caller passed in. For example, "" in and NULL out still gives "".
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), [String])
			End If
							
			Return result
		Catch e As Exception
			Throw e
		Finally
			' The connection is closed only when this method owns it. When a transaction was
			' passed in, its connection belongs to the caller and must stay open for the commit or
			' rollback.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function
	
	''' <summary>
	''' Uses no transaction and the default connection string: both are passed on as Nothing.
	''' </summary>
	Public Shared Function pr_x_getcurrentcashinbank(ByRef return_value As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_getcurrentcashinbank(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' Uses no transaction but a caller-chosen connection string. Nothing or "" here still falls
	''' back to the default.
	''' </summary>
	Public Shared Function pr_x_getcurrentcashinbank(ByRef return_value As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_getcurrentcashinbank(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' Joins the caller's transaction while using the default connection string.
	''' </summary>
	Public Shared Function pr_x_getcurrentcashinbank(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_getcurrentcashinbank(transaction, return_value, p_orgelementid, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' Takes one optional organisation-element id; when it has no value, SQL NULL is sent.
	''' </summary>
	Public Shared Function pr_x_getcurrentcashinbank(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getcurrentcashinbank")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(command, "@p_orgelementid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_orgelementid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' Binds @error the same way as every other procedure here, so callers can treat the
		' message uniformly whichever procedure they call.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If
			' return_value is overwritten only when the procedure actually returned a non-NULL
			' code.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), [String])
			End If
							
			Return result
		Catch e As Exception
			Throw e
		Finally
			' Mirrors the ownership rule above: a connection opened for a transaction-less call is
			' closed, and a transaction's connection is left alone.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function
	
	''' <summary>
	''' The shortest form, with neither a transaction nor a connection string name. It funnels into
	''' the eight-argument overload with both set to Nothing.
	''' </summary>
	Public Shared Function pr_x_inwardClearingExecution(ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_inwardClearingExecution(Nothing, return_value, [xml], p_orgelementid, p_enteredby, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_inwardClearingExecution(ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_inwardClearingExecution(Nothing, return_value, [xml], p_orgelementid, p_enteredby, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_inwardClearingExecution(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_inwardClearingExecution(transaction, return_value, [xml], p_orgelementid, p_enteredby, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' Sends an XML payload as text together with an org element id and an entered-by id, then
	''' returns whatever result sets the procedure produces.
	''' </summary>
	Public Shared Function pr_x_inwardClearingExecution(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_inwardClearingExecution")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nothing [xml] becomes SQL NULL, whereas an empty string is sent as an empty value. The
		' procedure therefore sees the two differently.
		If [xml] IsNot Nothing Then
			db.AddParameter(command, "@xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, [xml])
		Else
			db.AddParameter(command, "@xml", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size is set after the value is bound and caps the text at 4000 characters. The provider
		' cuts an input string longer than Size, so a 5000-character document would arrive as its
		' first 4000.
		command.Parameters("@xml").Size = 4000
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' Entered-by follows the same pattern: no value means SQL NULL, and any Int32, including
		' 0, is sent as given.
		If p_enteredby IsNot Nothing Then
			db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_enteredby)
		Else
			db.AddParameter(command, "@p_enteredBy", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If
			' The return code is usually the procedure's status. Because it is copied back only
			' when non-NULL, callers that test it should set a known value before calling.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), [String])
			End If
							
			Return result
		Catch e As Exception
			Throw e
		Finally
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function
	
	''' <summary>
	''' Delegates with no transaction and the default connection string.
	''' </summary>
	Public Shared Function pr_x_isStandardAccount(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_isStandardAccount(Nothing, return_value, p_accountheadid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_isStandardAccount(ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_isStandardAccount(Nothing, return_value, p_accountheadid, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_isStandardAccount(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_isStandardAccount(transaction, return_value, p_accountheadid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_isStandardAccount(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_accountheadid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_isStandardAccount")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_accountheadid IsNot Nothing Then
			db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
		Else
			db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' Binds @error under the same 4000-character limit used throughout, so a longer message
		' comes back truncated to that length.
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), [String])
			End If
							
			Return result
		Catch e As Exception
			Throw e
		Finally
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function
	
	''' <summary>
	''' Passes a one-character type code together with year, month and org element. The overloads
	''' differ only in transaction and connection string.
	''' </summary>
	Public Shared Function pr_x_ledgerDateSelection(ByRef return_value As Nullable(Of Int32), p_type As [String], p_yearid As Nullable(Of Int32), p_month As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_ledgerDateSelection(Nothing, return_value, p_type, p_yearid, p_month, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_ledgerDateSelection(ByRef return_value As Nullable(Of Int32), p_type As [String], p_yearid As Nullable(Of Int32), p_month As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_ledgerDateSelection(Nothing, return_value, p_type, p_yearid, p_month, p_orgelementid, [error], debug, connectionStringName)
	End Function
	
	Public Shared Function pr_x_ledgerDateSelection(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_type As [String], p_yearid As Nullable(Of Int32), p_month As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_ledgerDateSelection(transaction, return_value, p_type, p_yearid, p_month, p_orgelementid, [error], debug, Nothing)
	End Function
	
	Public Shared Function pr_x_ledgerDateSelection(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), p_type As [String], p_yearid As Nullable(Of Int32), p_month As Nullable(Of Int32), p_orgelementid As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		
		Dim command As DbCommand = db.GetStoredProcCommand("pr_x_ledgerDateSelection")
		db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' p_type is sent as a fixed-length ANSI string; when it is Nothing, SQL NULL is sent
		' instead of a padded blank.
		If p_type IsNot Nothing Then
			db.AddParameter(command, "@p_type", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, p_type)
		Else
			db.AddParameter(command, "@p_type", DbType.AnsiStringFixedLength, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Size 1 limits the input to one character. "M" goes through unchanged, while "MONTH"
		' would reach the procedure as "M" because the provider truncates to Size.
		command.Parameters("@p_type").Size = 1
		If p_yearid IsNot Nothing Then
			db.AddParameter(command, "@p_YearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_yearid)
		Else
			db.AddParameter(command, "@p_YearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		' The month is passed through unchecked: 0 or 13 reaches the procedure as given, and no
		' value becomes SQL NULL.
		If p_month IsNot Nothing Then
			db.AddParameter(command, "@p_Month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_month)
		Else
			db.AddParameter(command, "@p_Month", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug IsNot Nothing Then
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		
		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut
			Dim result As DataSet
			If transaction Is Nothing Then
				result = db.ExecuteDataSet(command)
			Else
				result = db.ExecuteDataSet(command, transaction)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
			End If
			
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
				[error] = CType(db.GetParameterValue(command, "@error"), [String])
			End If
							
			Return result
		Catch e As Exception
			Throw e
		Finally
			' Only the connection this call opened for itself is closed here. A caller-supplied
			' transaction keeps its connection open.
			If transaction Is Nothing Then
				If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
					command.Connection.Close()
				End If
			End If
		End Try
	End Function
	
	''' <summary>
	''' Calls the eight-argument form with no transaction and the default connection string. It
	''' takes the same XML payload, org element and entered-by id as the inward counterpart.
	''' </summary>
	Public Shared Function pr_x_outwardClearingExecution(ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_outwardClearingExecution(Nothing, return_value, [xml], p_orgelementid, p_enteredby, [error], debug, Nothing)
	End Function
	
	''' <summary>
	''' Same as above but with a caller-chosen connection string; Nothing or "" still means the
	''' configured default.
	''' </summary>
	Public Shared Function pr_x_outwardClearingExecution(ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean), connectionStringName As String) As DataSet
		Return pr_x_outwardClearingExecution(Nothing, return_value, [xml], p_orgelementid, p_enteredby, [error], debug, connectionStringName)
	End Function
	
	''' <summary>
	''' Joins the caller's transaction while passing Nothing for the connection string name, which
	''' selects the default database.
	''' </summary>
	Public Shared Function pr_x_outwardClearingExecution(transaction As DbTransaction,  ByRef return_value As Nullable(Of Int32), [xml] As [String], p_orgelementid As Nullable(Of Int32), p_enteredby As Nullable(Of Int32),  ByRef [error] As [String], debug As Nullable(Of Boolean)) As DataSet
		Return pr_x_outwardClearingExecution(transaction, return_value, [xml], p_orgelementid, p_enteredby, [error], debug, Nothing)
	End Function
	
End Class
