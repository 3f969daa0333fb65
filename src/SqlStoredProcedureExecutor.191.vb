' Wraps stored procedures as shared functions that each return the procedure's result sets as a
' DataSet. Most procedures have several overloads; the short ones fill in a missing transaction or
' connection string name with Nothing and forward to the full overload, which does the work. The
' full overload picks a database by name or the configured default, builds parameters with absent
' nullable inputs sent as database NULL, and runs the command inside or outside the caller's
' transaction. It then copies the return code and the @error text back through ByRef arguments. No
' state is shared between calls, because each call creates its own Database and command.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports AdDataAccessComponent
Partial Public Class SqlStoredProcedureExecutor


	''' <summary>
	''' Full form with no shorter overloads here, so callers pass the transaction and connection
	''' string name themselves; Nothing is accepted for both. On success, return_value and [error]
	''' are overwritten only when the procedure supplies non-NULL values.
	''' </summary>
	Public Shared Function pr_s_getEmployeeConfigurationDeductions(ByVal transaction As DbTransaction, ByRef return_value As Integer?,  _
		ByVal p_employeeid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Dim db As Database
		' IsNullOrEmpty treats Nothing and "" the same, so passing "" also selects
		' ConfigManager.ConnectionStringName rather than failing on an empty name.
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		' GetStoredProcCommand sets the command type to stored procedure, so this text must match
		' the procedure name in the database exactly.
		Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getEmployeeConfigurationDeductions")
           ' A ReturnValue parameter is not sent to the server, so whatever return_value holds on
           ' entry has no effect; the slot only receives the procedure's integer return status
           ' after execution.
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' Absent inputs become DBNull.Value so the procedure sees SQL NULL; for example,
		' p_employeeid = Nothing sends NULL, while p_employeeid = 0 sends the number 0.
		If p_employeeid.HasValue Then
               db.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
		Else
               db.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
           ' InputOutput sends the caller's current [error] text in and lets the procedure replace
           ' it, so the same variable carries the message both ways.
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' The size must be set after the parameter is added, because AddParameter here takes no
		' size argument. It reserves room for up to 4000 characters of returned text, regardless
		' of the length of the value passed in.
		command.Parameters("@error").Size = 4000
		' Debug follows the same null rule as the other inputs: Nothing reaches the procedure as
		' NULL, not as False.
		If debug.HasValue Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		' The Try covers only execution and reading outputs; failures while creating the database
		' or building parameters happen before any connection is opened, so no cleanup is needed
		' for them.
		Try
			' DbCommand.CommandTimeout is in seconds, and ADO.NET treats 0 as no limit, so the
			' configured value governs how long a slow procedure may run.
			command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim results As DataSet
               ' Without a transaction, the Enterprise Library opens and releases its own
               ' connection; with one, the command runs on the transaction's connection so its
               ' work commits or rolls back with the caller's other statements.
               If transaction Is Nothing Then
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If

			' Output and return values are read only after ExecuteDataSet has consumed every
			' result set, since they are not filled in before then. A NULL leaves the caller's
			' value untouched; for example, a prior return_value of 5 stays 5.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
			End If
			' Same rule for the message: if the procedure leaves @error NULL, the caller keeps
			' whatever text it passed in, so callers wanting a fresh result should clear [error]
			' first.
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return results
		Catch ex As Exception
			Throw ex
		Finally
			' The connection is closed only when this method owns it. With a transaction, the
			' connection must stay open so the caller can commit or roll back, and the Connection
			' and State checks skip the close when nothing is left open.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Shortest form: no transaction and the default connection. It passes a String-typed Nothing
	''' as the connection string name, which the full overload resolves to the configured default.
	''' </summary>
	Public Shared Function pr_s_getEmployeeConfigurationReport(ByRef return_value As Integer?,  _
		ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_s_getEmployeeConfigurationReport(Nothing, return_value, p_employeeid, p_entrydate, [error], debug, DirectCast(Nothing, String))
	End Function

	''' <summary>
	''' Named connection, no transaction; a Nothing or empty name still falls back to the default.
	''' </summary>
	Public Shared Function pr_s_getEmployeeConfigurationReport(ByRef return_value As Integer?,  _
		ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_s_getEmployeeConfigurationReport(Nothing, return_value, p_employeeid, p_entrydate, [error], debug, connectionStringName)
       End Function

       ''' <summary>
       ''' Runs on the caller's transaction with the default connection string name; the
       ''' transaction's connection is used for execution and is not closed here.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeConfigurationReport(ByVal transaction As DbTransaction, ByRef return_value As Integer?, _
                                                                     ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, _
                                                                     ByVal debug As Boolean?) As DataSet
           Return pr_s_getEmployeeConfigurationReport(transaction, return_value, p_employeeid, p_entrydate, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Full form used by the three overloads above; its steps match the deductions wrapper but
       ''' add an entry date filter.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeConfigurationReport(ByVal transaction As DbTransaction, ByRef return_value As Integer?, _
                                                      ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, _
                                                      ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

           ' Each wrapper names one procedure; the parameter names added below must match that
           ' procedure's declared parameters, apart from case, for SQL Server to bind them.
           Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getEmployeeConfigurationReport")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           If p_employeeid.HasValue Then
               db.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
           Else
               db.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' The entry date is passed as an Int32, not a date type, and is NULL when absent, so
           ' the procedure decides how a missing date filters rows.
           If p_entrydate.HasValue Then
               db.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
           Else
               db.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           command.Parameters("@error").Size = 4000
           If debug.HasValue Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If

           ' Execution starts only after all five parameters are in place: return value, employee,
           ' entry date, error and debug.
           Try
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim results As DataSet
               If transaction Is Nothing Then
                   results = db.ExecuteDataSet(command)
               Else
                   ' Passing the transaction makes the command enlist in it; mixing a transaction
                   ' from a different connection than the selected database would fail at this
                   ' call.
                   results = db.ExecuteDataSet(command, transaction)
               End If

               ' Read after the DataSet is filled, because SQL Server delivers the return status
               ' after the last result set.
               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
               End If
               If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return results
           Catch ex As Exception
               ' Rethrows the caught exception unchanged to the caller; the Finally below runs
               ' before it leaves the method.
               Throw ex
           Finally
               ' Skipped whenever a transaction was supplied, so repeated calls on one transaction
               ' share a single open connection.
               If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso (command.Connection.State = ConnectionState.Open) Then
                   command.Connection.Close()
               End If
           End Try
       End Function

       ''' <summary>
       ''' No transaction, default connection; forwards everything else unchanged to the full
       ''' overload.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeDeductionReport(ByRef return_value As Integer?, _
                                                              ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, _
                                                              ByVal debug As Boolean?) As DataSet
           Return pr_s_getEmployeeDeductionReport(Nothing, return_value, p_employeeid, p_entrydate, [error], debug, DirectCast(Nothing, String))
       End Function

       ''' <summary>
       ''' No transaction but a caller-chosen connection string name.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeDeductionReport(ByRef return_value As Integer?, _
           ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, _
           ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_s_getEmployeeDeductionReport(Nothing, return_value, p_employeeid, p_entrydate, [error], debug, connectionStringName)
       End Function

       ''' <summary>
       ''' Caller's transaction with the default connection string name.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeDeductionReport(ByVal transaction As DbTransaction, ByRef return_value As Integer?, _
                                                              ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, _
                                                              ByVal debug As Boolean?) As DataSet
           Return pr_s_getEmployeeDeductionReport(transaction, return_value, p_employeeid, p_entrydate, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Full form; builds the same parameter set as the configuration report wrapper but targets
       ''' a different procedure.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeDeductionReport(ByVal transaction As DbTransaction, ByRef return_value As Integer?, _
                                                     ByVal p_employeeid As Integer?, ByVal p_entrydate As Integer?, ByRef [error] As String, _
                                                     ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

           Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getEmployeeDeductionReport")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           If p_employeeid.HasValue Then
               db.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
           Else
               db.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           ' Entry date and employee are independent filters: either, both or neither may be NULL,
           ' and the procedure receives each as given.
           If p_entrydate.HasValue Then
               db.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
           Else
               db.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           ' Without this size, the returned message could be limited by the length of the value
           ' passed in.
           command.Parameters("@error").Size = 4000
           If debug.HasValue Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If

           Try
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim results As DataSet
               If transaction Is Nothing Then
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If

               ' Return code copied only when non-NULL, matching every other wrapper in the class.
               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
               End If
               If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return results
           Catch ex As Exception
               Throw ex
           Finally
               ' Closes the connection only for calls made without a transaction.
               If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso (command.Connection.State = ConnectionState.Open) Then
                   command.Connection.Close()
               End If
           End Try
       End Function

       ''' <summary>
       ''' Employee list takes no filters; only the return code, error text and debug flag travel
       ''' with the call.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeList(ByRef return_value As Integer?, ByRef [error] As String, _
                                                   ByVal debug As Boolean?) As DataSet
           Return pr_s_getEmployeeList(Nothing, return_value, [error], debug, DirectCast(Nothing, String))
       End Function

       ''' <summary>
       ''' Same as the shortest form but with a named connection.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeList(ByRef return_value As Integer?, ByRef [error] As String, _
                                                   ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_s_getEmployeeList(Nothing, return_value, [error], debug, connectionStringName)
       End Function

       ''' <summary>
       ''' Runs inside the caller's transaction with the default connection string name.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeList(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, _
                                                   ByVal debug As Boolean?) As DataSet
           Return pr_s_getEmployeeList(transaction, return_value, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Full form; the parameter list is just return value, error and debug, added in that order.
       ''' </summary>
       Public Shared Function pr_s_getEmployeeList(ByVal transaction As DbTransaction, ByRef return_value As Integer?, ByRef [error] As String, _
                                                   ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

           Dim db As Database
           If String.IsNullOrEmpty(connectionStringName) Then
               db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
           Else
               db = DatabaseFactory.CreateDatabase(connectionStringName)
           End If

           Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getEmployeeList")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
           ' Same InputOutput pattern as the other wrappers: the caller's text goes in, and the
           ' procedure's text comes back when it is non-NULL.
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
           command.Parameters("@error").Size = 4000
           If debug.HasValue Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
           Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
           End If

           Try
               command.CommandTimeout = ConfigManager.CommandTimeOut

               Dim results As DataSet
               If transaction Is Nothing Then
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If

               ' Values are read from the command after execution, not from the objects passed in,
               ' because the ByRef arguments were copied into the parameters when they were added.
               If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                   return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
               End If
               If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return results
           Catch ex As Exception
               Throw ex
           Finally
               If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso (command.Connection.State = ConnectionState.Open) Then
                   command.Connection.Close()
               End If
           End Try
       End Function

       ''' <summary>
       ''' Salary detail for a year and an org element; no transaction and the default connection.
       ''' </summary>
       Public Shared Function pr_s_getExistingSalaryDetail(ByRef return_value As Integer?,  _
		ByVal p_salaryforyear As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_s_getExistingSalaryDetail(Nothing, return_value, p_salaryforyear, p_orgelementid, [error], debug, DirectCast(Nothing, String))
       End Function

       ''' <summary>
       ''' Named connection, no transaction.
       ''' </summary>
       Public Shared Function pr_s_getExistingSalaryDetail(ByRef return_value As Integer?, _
           ByVal p_salaryforyear As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
           Return pr_s_getExistingSalaryDetail(Nothing, return_value, p_salaryforyear, p_orgelementid, [error], debug, connectionStringName)
       End Function

       ''' <summary>
       ''' Caller's transaction, default connection string name.
       ''' </summary>
       Public Shared Function pr_s_getExistingSalaryDetail(ByVal transaction As DbTransaction, ByRef return_value As Integer?, _
           ByVal p_salaryforyear As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_s_getExistingSalaryDetail(transaction, return_value, p_salaryforyear, p_orgelementid, [error], debug, Nothing)
       End Function

       ''' <summary>
       ''' Full form; the year arrives as a nullable Date rather than an integer, unlike the report
       ''' wrappers.
       ''' </summary>
       Public Shared Function pr_s_getExistingSalaryDetail(ByVal transaction As DbTransaction, ByRef return_value As Integer?,  _
		ByVal p_salaryforyear As Date?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getExistingSalaryDetail")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		' A Date? with a value is sent as DbType.DateTime including its time part, and Nothing is
		' sent as NULL; for example, a date of 1 January with midnight time goes through exactly
		' as that timestamp.
		If p_salaryforyear.HasValue Then
               db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salaryforyear)
		Else
               db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' The org element filter is independently nullable, so a year can be sent with no org
		' element and the procedure receives NULL for it.
		If p_orgelementid.HasValue Then
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim results As DataSet
               If transaction Is Nothing Then
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If

			' Same post-execution copy of the return code; a NULL keeps the caller's previous
			' value.
			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               Return results
		Catch ex As Exception
			Throw ex
		Finally
			' Connection cleanup follows the same ownership rule as the other wrappers.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End Try
	End Function

	''' <summary>
	''' Department variant with three nullable filters: year, department and org element; no
	''' transaction and the default connection.
	''' </summary>
	Public Shared Function pr_s_getExistingSalaryDetailDepartment(ByRef return_value As Integer?,  _
		ByVal p_salaryforyear As Date?, ByVal p_departmentid As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		Return pr_s_getExistingSalaryDetailDepartment(Nothing, return_value, p_salaryforyear, p_departmentid, p_orgelementid, [error], debug, DirectCast(Nothing, String))
	End Function

	''' <summary>
	''' Named connection, no transaction.
	''' </summary>
	Public Shared Function pr_s_getExistingSalaryDetailDepartment(ByRef return_value As Integer?,  _
		ByVal p_salaryforyear As Date?, ByVal p_departmentid As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
		Return pr_s_getExistingSalaryDetailDepartment(Nothing, return_value, p_salaryforyear, p_departmentid, p_orgelementid, [error], debug, connectionStringName)
	End Function

	Public Shared Function pr_s_getExistingSalaryDetailDepartment(ByVal transaction As DbTransaction, ByRef return_value As Integer?,  _
		ByVal p_salaryforyear As Date?, ByVal p_departmentid As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
		' Caller's transaction with a String-typed Nothing as the connection string name, which
		' selects the default connection.
		Return pr_s_getExistingSalaryDetailDepartment(transaction, return_value, p_salaryforyear, p_departmentid, p_orgelementid, [error], debug, DirectCast(Nothing, String))
	End Function

	Public Shared Function pr_s_getExistingSalaryDetailDepartment(ByVal transaction As DbTransaction, ByRef return_value As Integer?,  _
		ByVal p_salaryforyear As Date?, ByVal p_departmentid As Integer?, ByVal p_orgelementid As Integer?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

		Dim db As Database
		If String.IsNullOrEmpty(connectionStringName) Then
			db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
		Else
			db = DatabaseFactory.CreateDatabase(connectionStringName)
		End If

		Dim command As DbCommand = db.GetStoredProcCommand("pr_s_getExistingSalaryDetailDepartment")
           db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
		If p_salaryforyear.HasValue Then
               db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salaryforyear)
		Else
               db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		' Department id is Nothing → NULL, otherwise its integer value, so 0 is still sent as a
		' real value.
		If p_departmentid.HasValue Then
               db.AddParameter(command, "@p_departmentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_departmentid)
		Else
               db.AddParameter(command, "@p_departmentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
		If p_orgelementid.HasValue Then
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
		Else
               db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If
           db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
		' Fixed 4000-character capacity for the returned message, as in every wrapper here.
		command.Parameters("@error").Size = 4000
		If debug.HasValue Then
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
		Else
               db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
		End If

		Try
			command.CommandTimeout = ConfigManager.CommandTimeOut

			Dim results As DataSet
               ' Chooses between a connection opened and released by the library and the caller's
               ' transaction connection.
               If transaction Is Nothing Then
                   results = db.ExecuteDataSet(command)
               Else
                   results = db.ExecuteDataSet(command, transaction)
               End If

			If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
				return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Integer?)
			End If
			If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                   [error] = CType(db.GetParameterValue(command, "@error"), String)
               End If
               ' The DataSet is returned only after both outputs have been copied back; an
               ' exception during that copy skips the return and goes to the Catch.
               Return results
		Catch ex As Exception
			Throw ex
		Finally
			' Left open under a transaction so the caller controls its lifetime.
			If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso (command.Connection.State = ConnectionState.Open) Then
				command.Connection.Close()
			End If
		End Try
	End Function

       ''' <summary>
       ''' Forwards with no transaction and a String-typed Nothing connection string name, so the
       ''' salary year is the only filter and the default connection applies.
       ''' </summary>
       Public Shared Function pr_s_getExistingSalaryDetailWithoutBranch(ByRef return_value As Integer?, ByVal p_salaryforyear As Date?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
           Return pr_s_getExistingSalaryDetailWithoutBranch(Nothing, return_value, p_salaryforyear, [error], debug, DirectCast(Nothing, String))
       End Function


   End Class
