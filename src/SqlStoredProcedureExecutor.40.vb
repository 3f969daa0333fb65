' Wraps a set of SQL Server stored procedures as shared methods that return their result sets as a
' DataSet, using the Enterprise Library Data block. Each procedure has up to four overloads. The
' shorter ones pass Nothing for the transaction, the connection string name or both, and forward
' to the full overload. The full overload resolves a Database, builds the stored-procedure
' command, executes it and copies the return code and @error text back into the caller's ByRef
' arguments. ConfigManager is shared by every call, supplying the fallback connection string name
' and the command timeout.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.SqlClient


Partial Public Class SqlStoredProcedureExecutor

	''' <summary>
	''' Runs pr_a_getEmployeeByOrgElement and returns its result sets. return_value and [error] are
	''' overwritten only when the procedure yields non-DBNull values, so callers should initialise
	''' them if they need to tell an untouched variable from a real result. With a transaction the
	''' command runs on that transaction's connection, which this method leaves open. Without one,
	''' the library supplies the connection.
	''' </summary>
	Public Overloads Shared Function pr_a_getEmployeeByOrgElement(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		' A Nothing or empty name, as the shorter overloads pass, selects ConfigManager's default
		' name; any other name must match a configured connection string. Failures here happen
		' before the Try, so the Finally cleanup does not run for them.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		' GetStoredProcCommand makes a command of type StoredProcedure, so its text is just the
		' procedure name, and each parameter added below must carry a name the procedure declares.
		Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_a_getEmployeeByOrgElement")
		' With ReturnValue direction the value passed in is not sent. The parameter only receives
		' the procedure's integer RETURN code after execution.
		db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Nullable without a value is sent as DBNull.Value, which is SQL NULL. ADO.NET treats a
		' parameter whose Value is Nothing as not supplied, which is a different outcome.
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(sqlCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' @error travels both ways as varchar (AnsiString): the caller's current text goes in, and
		' the procedure may replace it.
		db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' A variable-length output parameter needs an explicit Size before execution, or SqlClient
		' rejects the command. 4000 also caps what comes back, so a longer message arrives cut to
		' 4000 characters.
		sqlCommand.Parameters("@error").Size = 4000
		' HasValue on a Nullable gives the same result as the IsNot Nothing tests used for the id
		' parameters; both paths send NULL when no flag is given.
		If debug.HasValue Then
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			' CommandTimeout is measured in seconds and comes from shared configuration, so every
			' procedure in this class gets the same limit.
			sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			' Choosing the ExecuteDataSet overload by transaction lets several calls share one
			' unit of work. The transactional form runs on transaction.Connection instead of using
			' a new connection.
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(sqlCommand)
				
			Else
				results = db.ExecuteDataSet(sqlCommand, transaction)
				
			End If
			' Output and return values are read only after ExecuteDataSet has filled the DataSet,
			' because SqlClient populates them only once the result sets have been consumed. For
			' example, RETURN 1 arrives as a boxed Int32 1 and is stored as a Nullable holding 1.
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sqlCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			' CStr turns the varchar output into a String. When the procedure leaves @error NULL,
			' the caller's original text is kept rather than cleared.
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(sqlCommand, "@error"))
			End If
			Return results
		Catch e As Exception
			
			' Failures from execution, a timeout or reading the outputs reach the caller as the
			' same exception object, after the Finally block below has run.
			Throw e
		Finally
			' Only the non-transactional path closes the connection, because the caller's
			' transaction still depends on its own connection after this call. The Nothing and
			' state checks skip commands that have no attached connection or one that is already
			' closed.
			If transaction Is Nothing Then
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest form: no transaction, and the default connection string from ConfigManager.
	''' </summary>
	Public Overloads Shared Function pr_a_getEmployeeDesignation(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getEmployeeDesignation(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' Runs outside any transaction against the named connection string, or the default one when
	''' the name is empty.
	''' </summary>
	Public Overloads Shared Function pr_a_getEmployeeDesignation(ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim results As DataSet = pr_a_getEmployeeDesignation(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
		Return results
	End Function

	''' <summary>
	''' Joins the caller's transaction. The Database object is built from the default connection
	''' string name, while the command itself runs on the transaction's connection.
	''' </summary>
	Public Overloads Shared Function pr_a_getEmployeeDesignation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getEmployeeDesignation(transaction, return_value, p_orgelementid, [error], debug, Nothing)
		Return results
	End Function

	Public Overloads Shared Function pr_a_getEmployeeDesignation(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_orgelementid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_a_getEmployeeDesignation")
		db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_orgelementid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
			db.AddParameter(sqlCommand, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		sqlCommand.Parameters("@error").Size = 4000
		' An unset debug flag reaches the procedure as NULL rather than False, so the procedure's
		' own handling of NULL decides whether debug behaviour applies.
		If debug.HasValue Then
			db.AddParameter(sqlCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(sqlCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(sqlCommand)
				
			Else
				results = db.ExecuteDataSet(sqlCommand, transaction)
				
			End If
			' The DBNull test must come before the cast, because converting DBNull.Value to
			' Nullable(Of Int32) with CType throws InvalidCastException instead of producing an
			' empty Nullable.
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sqlCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(sqlCommand, "@error"))
			End If
			Return results
		Catch e As Exception
			
			Throw e
		Finally
			' Same cleanup rule as the other full overloads: with no transaction, nothing else
			' relies on this connection once the call ends.
			If transaction Is Nothing Then
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Uses both defaults, no transaction and the configured connection name. Either id may be
	''' Nothing and is then sent as NULL.
	''' </summary>
	Public Overloads Shared Function pr_a_getExisitngUserRightsOnReports(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getExisitngUserRightsOnReports(Nothing, return_value, p_moduleid, p_userid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' No transaction; the connection string name decides the database, with an empty name meaning
	''' the default.
	''' </summary>
	Public Overloads Shared Function pr_a_getExisitngUserRightsOnReports(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim results As DataSet = pr_a_getExisitngUserRightsOnReports(Nothing, return_value, p_moduleid, p_userid, [error], debug, connectionStringName)
		Return results
	End Function

	''' <summary>
	''' Runs inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Overloads Shared Function pr_a_getExisitngUserRightsOnReports(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getExisitngUserRightsOnReports(transaction, return_value, p_moduleid, p_userid, [error], debug, Nothing)
		Return results
	End Function

	Public Overloads Shared Function pr_a_getExisitngUserRightsOnReports(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_a_getExisitngUserRightsOnReports")
		db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_moduleid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
		Else
			db.AddParameter(sqlCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_userid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(sqlCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The caller's current [error] value is also the input. Text left over from an earlier
		' call is sent to this procedure unless the caller resets the variable first.
		db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		sqlCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(sqlCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(sqlCommand, "@debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(sqlCommand)
				
			Else
				results = db.ExecuteDataSet(sqlCommand, transaction)
				
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sqlCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(sqlCommand, "@error"))
			End If
			Return results
		Catch e As Exception
			
			Throw e
		Finally
			If transaction Is Nothing Then
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' No transaction and default connection. The module and role ids are forwarded in that order.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadAllMenus(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_roleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadAllMenus(Nothing, return_value, p_moduleid, p_roleid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' Named connection string, no transaction. An empty name falls back to ConfigManager's
	''' default.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadAllMenus(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_roleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim results As DataSet = pr_a_getLoadAllMenus(Nothing, return_value, p_moduleid, p_roleid, [error], debug, connectionStringName)
		Return results
	End Function

	''' <summary>
	''' Participates in the caller's transaction; the connection string name is left to the default.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadAllMenus(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_roleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadAllMenus(transaction, return_value, p_moduleid, p_roleid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' Full overload for pr_a_getLoadAllMenus, taking a module id and a role id. Apart from the
	''' procedure and parameter names, its steps match the other full overloads, including the
	''' shared timeout and the connection cleanup rule.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadAllMenus(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByVal p_roleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLoadAllMenus")
		db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_moduleid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
		Else
			db.AddParameter(sqlCommand, "@p_ModuleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_roleid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_RoleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_roleid)
		Else
			db.AddParameter(sqlCommand, "@p_RoleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Size is assigned afterwards because the AddParameter overload used here has no size
		' argument. The lookup by "@error" finds the parameter that was just added.
		sqlCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(sqlCommand)
				
			Else
				results = db.ExecuteDataSet(sqlCommand, transaction)
				
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sqlCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(sqlCommand, "@error"))
			End If
			Return results
		Catch e As Exception
			
			Throw e
		Finally
			If transaction Is Nothing Then
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Single optional module id, no transaction, default connection string.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetLevel(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadParentDataSetLevel(Nothing, return_value, p_moduleid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' Module id plus a caller-chosen connection string name; runs outside any transaction.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetLevel(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim results As DataSet = pr_a_getLoadParentDataSetLevel(Nothing, return_value, p_moduleid, [error], debug, connectionStringName)
		Return results
	End Function

	''' <summary>
	''' Module id inside the caller's transaction; the connection string name defaults.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetLevel(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadParentDataSetLevel(transaction, return_value, p_moduleid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' Full overload for pr_a_getLoadParentDataSetLevel, with one optional module id. Like the
	''' others, it resolves the database before entering the Try, so an unknown connection string
	''' name throws before any command exists.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetLevel(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLoadParentDataSetLevel")
		db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_moduleid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
		Else
			db.AddParameter(sqlCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		sqlCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(sqlCommand)
				
			Else
				results = db.ExecuteDataSet(sqlCommand, transaction)
				
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sqlCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(sqlCommand, "@error"))
			End If
			Return results
		Catch e As Exception
			
			Throw e
		Finally
			If transaction Is Nothing Then
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' The user id comes before the module id, the reverse of pr_a_getExisitngUserRightsOnReports.
	''' Both are Nullable(Of Int32), so swapped arguments still compile and silently send the wrong
	''' ids.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetNotLevel(ByRef return_value As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadParentDataSetNotLevel(Nothing, return_value, p_userid, p_moduleid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' No transaction; the named connection string, or the default when the name is empty.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetNotLevel(ByRef return_value As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim results As DataSet = pr_a_getLoadParentDataSetNotLevel(Nothing, return_value, p_userid, p_moduleid, [error], debug, connectionStringName)
		Return results
	End Function

	''' <summary>
	''' Runs inside the caller's transaction with the default connection string name.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadParentDataSetNotLevel(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadParentDataSetNotLevel(transaction, return_value, p_userid, p_moduleid, [error], debug, Nothing)
		Return results
	End Function

	Public Overloads Shared Function pr_a_getLoadParentDataSetNotLevel(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_userid As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If
		Dim sqlCommand As DbCommand = db.GetStoredProcCommand("pr_a_getLoadParentDataSetNotLevel")
		db.AddParameter(sqlCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_userid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
		Else
			db.AddParameter(sqlCommand, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_moduleid IsNot Nothing Then
			db.AddParameter(sqlCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_moduleid)
		Else
			db.AddParameter(sqlCommand, "@p_moduleId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		db.AddParameter(sqlCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		sqlCommand.Parameters("@error").Size = 4000
		If debug.HasValue Then
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
			db.AddParameter(sqlCommand, "@Debug", DbType.[Boolean], ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		Try
			sqlCommand.CommandTimeout = ConfigManager.CommandTimeOut
			Dim results As DataSet
			If transaction Is Nothing Then
				results = db.ExecuteDataSet(sqlCommand)
				
			Else
				results = db.ExecuteDataSet(sqlCommand, transaction)
				
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(sqlCommand, "@RETURN_VALUE"), System.Nullable(Of Int32))
			End If
			If Not IsDBNull(db.GetParameterValue(sqlCommand, "@error")) Then
				[error] = CStr(db.GetParameterValue(sqlCommand, "@error"))
			End If
			Return results
		Catch e As Exception
			
			Throw e
		Finally
			' This block runs on success and failure alike, so a non-transactional call does not
			' leave its command's connection open whichever path it took.
			If transaction Is Nothing Then
				If sqlCommand.Connection IsNot Nothing AndAlso sqlCommand.Connection.State = ConnectionState.Open Then
					sqlCommand.Connection.Close()
				End If
			End If
		End Try
	End Function

	''' <summary>
	''' Forwards with no transaction and Nothing as the connection string name, so ConfigManager's
	''' default connection is used. return_value and [error] are passed ByRef straight through, so
	''' values written by the six-argument form reach the caller.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadRoleDataSetLevel(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadRoleDataSetLevel(Nothing, return_value, p_moduleid, [error], debug, Nothing)
		Return results
	End Function

	''' <summary>
	''' No transaction; the given connection string name is forwarded unchanged and resolved by the
	''' six-argument form.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadRoleDataSetLevel(ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
		Dim results As DataSet = pr_a_getLoadRoleDataSetLevel(Nothing, return_value, p_moduleid, [error], debug, connectionStringName)
		Return results
	End Function

	''' <summary>
	''' Forwards the caller's transaction with Nothing as the connection string name, so the default
	''' name is used for the Database object.
	''' </summary>
	Public Overloads Shared Function pr_a_getLoadRoleDataSetLevel(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_moduleid As System.Nullable(Of Int32), ByRef [error] As System.String, ByVal debug As System.Nullable(Of Boolean)) As DataSet
		Dim results As DataSet = pr_a_getLoadRoleDataSetLevel(transaction, return_value, p_moduleid, [error], debug, Nothing)
		Return results
	End Function

End Class
