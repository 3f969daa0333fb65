' Runs SQL Server stored procedures for designation slabs, employee allowances and deductions,
' employee lists and an allowance report, and returns each procedure's result sets as a DataSet.
' Each procedure has a full method that does the work. It resolves a Database from a connection
' string name and builds a stored procedure command with a return value slot, the procedure's
' inputs, an @error in/out string and a @Debug flag. It then runs the command with or without a
' caller's transaction and copies the return value and @error back through ByRef arguments. The
' shorter overloads fill in Nothing for the transaction and/or the connection string name and
' forward to the full method. No state is kept between calls, because each full call builds its
' own Database and command.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Web

Partial Public Class SqlStoredProcedureExecutor

  ''' <summary>
  ''' Full form for pr_s_getDesignationWiseSlab. Both inputs are nullable Int32, so a caller can
  ''' leave either one unset, and the entry date travels as an integer rather than a date type.
  ''' return_value and error are ByRef and are overwritten only when the procedure hands back a
  ''' non-null value, so their prior contents survive a NULL output.
  ''' </summary>
  Public Shared Function pr_s_getDesignationWiseSlab(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_entrydate As System.Nullable(Of Integer), _
ByVal p_designationid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet


    Dim database As Database = Nothing
    ' Nothing and an empty string both fall back to the default connection string name from
    ' ConfigManager. For example, every shorter overload that omits the name passes Nothing and
    ' lands here.
    If (String.IsNullOrEmpty(connectionStringName)) Then
      database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      ' A non-empty name has to match a connection string entry in configuration, or Enterprise
      ' Library's factory fails before any command is built.
      database = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    ' The command type is stored procedure, so parameters bind by name and the names added below
    ' must match the procedure's declared parameters.
    Dim command As DbCommand = database.GetStoredProcCommand("pr_s_getDesignationWiseSlab")
    ' The return value slot is declared first. The server ignores its initial value and fills it
    ' with the procedure's RETURN status.
    database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' A Nullable with no value is sent as DBNull.Value, because SqlClient treats a parameter whose
    ' Value is Nothing as not supplied, while DBNull sends an explicit SQL NULL. For example,
    ' p_entrydate = 20 sends 20, and an unset p_entrydate sends NULL.
    If (Not p_entrydate Is Nothing) Then
      database.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
    Else
      database.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    ' The designation id follows the same null mapping. The two inputs are independent, so all
    ' four combinations of set and unset can reach the procedure.
    If (Not p_designationid Is Nothing) Then
      database.AddParameter(command, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
    Else
      database.AddParameter(command, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    ' @error is in/out: the caller's current string goes in, and the procedure may replace it. It
    ' is typed as AnsiString, so it binds as varchar rather than nvarchar.
    database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Size must be set for a variable-length output parameter, and this AddParameter overload
    ' supplies none. The 4000 limit caps both the text sent and the text returned, so a longer
    ' message comes back cut at 4000 characters.
    command.Parameters("@error").Size = 4000
    ' @Debug follows the same rule as the inputs: True or False is sent as a bit, and an unset
    ' Nullable is sent as NULL, leaving the procedure to decide what NULL means.
    If (Not debug Is Nothing) Then
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    Try
      ' The timeout, in seconds, comes from ConfigManager and replaces the command's default for
      ' this call.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim results As DataSet
      ' Without a transaction, Enterprise Library supplies a connection for the call. With one,
      ' the command runs on the transaction's connection and inside its scope, so it sees the
      ' caller's uncommitted changes.
      If (transaction Is Nothing) Then
        results = (database.ExecuteDataSet(command))
      Else
        results = (database.ExecuteDataSet(command, transaction))
      End If
      ' Output values are read only after ExecuteDataSet has consumed every result set, which is
      ' when SQL Server delivers return and output parameter values.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
        ' The boxed Object is assigned straight to a Nullable(Of Integer) through Visual Basic's
        ' implicit conversion. For example, a procedure that ends with RETURN 0 leaves
        ' return_value = 0.
        return_value = database.GetParameterValue(command, "@RETURN_VALUE")
      End If
      ' If the procedure sets @error to NULL, the caller's error string is left as it was rather
      ' than becoming Nothing.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@error"))) Then
        [error] = database.GetParameterValue(command, "@error")
      End If
      ' The return sits inside Try, so Finally still runs and releases a self-acquired connection
      ' before the caller receives the DataSet. The DataSet is disconnected and stays usable
      ' afterwards.
      Return results
    Catch ex As Exception
      ' A failure inside ExecuteDataSet propagates to the caller with return_value and error still
      ' holding the values they had on entry.
      Throw ex
    Finally
      ' Only a connection the method did not borrow is closed. A connection that belongs to the
      ' caller's transaction must stay open for the commit or rollback and for any further
      ' commands.
      If transaction Is Nothing Then
        ' The Nothing and Open checks skip a connection that was never attached or that
        ' ExecuteDataSet has already closed.
        If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
          command.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Simplest form for pr_s_getEmpAllowances, using no transaction and the default connection
  ''' string. Both ByRef arguments are passed through, so the outputs reach the original caller.
  ''' </summary>
  Public Shared Function pr_s_getEmpAllowances(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    Return pr_s_getEmpAllowances(Nothing, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  ''' <summary>
  ''' Runs outside any transaction against a named connection string. Nothing or an empty name here
  ''' still falls back to the default.
  ''' </summary>
  Public Shared Function pr_s_getEmpAllowances(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet

    Return pr_s_getEmpAllowances(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
  End Function

  ''' <summary>
  ''' Joins a caller's transaction under the default connection string name. The command executes on
  ''' the transaction's own connection, so that connection decides which server is reached.
  ''' </summary>
  Public Shared Function pr_s_getEmpAllowances(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    Return pr_s_getEmpAllowances(transaction, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmpAllowances(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet


    Dim database As Database = Nothing
    If (String.IsNullOrEmpty(connectionStringName)) Then
      database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      database = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = database.GetStoredProcCommand("pr_s_getEmpAllowances")
    database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' For example, p_employeeid = 42 sends 42, while an unset value sends NULL for the procedure
    ' to interpret.
    If (Not p_employeeid Is Nothing) Then
      database.AddParameter(command, "@p_employeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
    Else
      database.AddParameter(command, "@p_employeeid", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' Without this size, the in/out string parameter cannot carry a value back from the server.
    command.Parameters("@error").Size = 4000
    If (Not debug Is Nothing) Then
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim results As DataSet
      ' In the transaction branch, the caller's transaction must still be open here. Committing or
      ' disposing it before this call would leave the command with no usable connection.
      If (transaction Is Nothing) Then
        results = (database.ExecuteDataSet(command))
      Else
        results = (database.ExecuteDataSet(command, transaction))
      End If
      ' return_value is written before error, so a failure while reading @error can leave
      ' return_value already updated.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
        return_value = database.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@error"))) Then
        [error] = database.GetParameterValue(command, "@error")
      End If
      Return results
    Catch ex As Exception
      Throw ex
    Finally
      ' Mirrors the transaction test above, so the method cleans up only a connection it did not
      ' receive from the caller.
      If transaction Is Nothing Then
        If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
          command.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Deductions counterpart of pr_s_getEmpAllowances, with the same four overload shapes and the
  ''' same single employee id input.
  ''' </summary>
  Public Shared Function pr_s_getEmpDeductions(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' No transaction and no name are given, so both fall to their defaults inside the full method.
    Return pr_s_getEmpDeductions(Nothing, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmpDeductions(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet

    ' Passes the caller's connection string name through unchanged, and the full method decides
    ' whether it is usable or falls back.
    Return pr_s_getEmpDeductions(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_s_getEmpDeductions(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Keeps the caller's transaction and lets the full method pick the default connection string
    ' name.
    Return pr_s_getEmpDeductions(transaction, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmpDeductions(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet


    Dim database As Database = Nothing
    If (String.IsNullOrEmpty(connectionStringName)) Then
      database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      database = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = database.GetStoredProcCommand("pr_s_getEmpDeductions")
    ' As in every full method here, the return slot is added before the inputs, matching the order
    ' the other wrappers use.
    database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If (Not p_employeeid Is Nothing) Then
      database.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
    Else
      database.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The 4000-character limit matches the other wrappers, so error text is capped the same way
    ' across all these procedures.
    command.Parameters("@error").Size = 4000
    If (Not debug Is Nothing) Then
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim results As DataSet
      ' A Nothing transaction means the DataSet is filled over a connection that the method closes
      ' in Finally.
      If (transaction Is Nothing) Then
        results = (database.ExecuteDataSet(command))
      Else
        results = (database.ExecuteDataSet(command, transaction))
      End If
      ' A non-null RETURN status always replaces the caller's return_value, including zero.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
        return_value = database.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@error"))) Then
        [error] = database.GetParameterValue(command, "@error")
      End If
      Return results
    Catch ex As Exception
      Throw ex
    Finally
      ' With a transaction present, nothing is closed here, and ending the transaction is left to
      ' the caller.
      If transaction Is Nothing Then
        If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
          command.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Employee list keyed by an org element id rather than an employee id. The overloads forward in
  ''' the same pattern as the other procedures.
  ''' </summary>
  Public Shared Function pr_s_getEmployee(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Defaults for both transaction and connection string name, with outputs passed back by
    ' reference.
    Return pr_s_getEmployee(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployee(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet

    ' A named connection string is used, and no transaction is involved.
    Return pr_s_getEmployee(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_s_getEmployee(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' The caller's transaction is used together with the default connection string name.
    Return pr_s_getEmployee(transaction, return_value, p_orgelementid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployee(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_orgelementid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet


    Dim database As Database = Nothing
    If (String.IsNullOrEmpty(connectionStringName)) Then
      database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      database = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = database.GetStoredProcCommand("pr_s_getEmployee")
    database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' An unset org element id is sent as NULL, and how the procedure treats NULL is decided on the
    ' server.
    If (Not p_orgelementid Is Nothing) Then
      database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
    Else
      database.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If (Not debug Is Nothing) Then
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    Try
      ' The same configured timeout applies here, so a large list that exceeds it raises a timeout
      ' exception from ExecuteDataSet.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim results As DataSet
      If (transaction Is Nothing) Then
        results = (database.ExecuteDataSet(command))
      Else
        results = (database.ExecuteDataSet(command, transaction))
      End If
      ' The return status is copied only when it is non-null, so it follows the same rule as the
      ' other wrappers.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
        return_value = database.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@error"))) Then
        [error] = database.GetParameterValue(command, "@error")
      End If
      Return results
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when it was not borrowed from a caller transaction.
      If transaction Is Nothing Then
        If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
          command.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Report wrapper with two inputs, employee id then entry date. Both are Int32 and the order is
  ''' kept in every overload, so swapping the arguments compiles and silently sends each value to
  ''' the other parameter.
  ''' </summary>
  Public Shared Function pr_s_getEmployeeAllowanceReport(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByVal p_entrydate As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Forwards with defaults for the transaction and the connection string name.
    Return pr_s_getEmployeeAllowanceReport(Nothing, return_value, p_employeeid, p_entrydate, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployeeAllowanceReport(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByVal p_entrydate As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet

    ' Forwards with a named connection string and no transaction.
    Return pr_s_getEmployeeAllowanceReport(Nothing, return_value, p_employeeid, p_entrydate, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_s_getEmployeeAllowanceReport(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByVal p_entrydate As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Forwards with the caller's transaction and the default name.
    Return pr_s_getEmployeeAllowanceReport(transaction, return_value, p_employeeid, p_entrydate, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployeeAllowanceReport(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByVal p_entrydate As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet


    Dim database As Database = Nothing
    If (String.IsNullOrEmpty(connectionStringName)) Then
      database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      database = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = database.GetStoredProcCommand("pr_s_getEmployeeAllowanceReport")
    database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    ' Each input is mapped to NULL independently. For example, employee 42 with an unset entry
    ' date sends 42 and NULL.
    If (Not p_employeeid Is Nothing) Then
      database.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
    Else
      database.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    ' The entry date is sent as an Int32 in the same form as the designation slab method.
    If (Not p_entrydate Is Nothing) Then
      database.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_entrydate)
    Else
      database.AddParameter(command, "@p_entryDate", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    command.Parameters("@error").Size = 4000
    If (Not debug Is Nothing) Then
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    Try
      ' The timeout is applied inside Try, before execution, so a slow report is bounded by the
      ' configured value.
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim results As DataSet
      If (transaction Is Nothing) Then
        results = (database.ExecuteDataSet(command))
      Else
        results = (database.ExecuteDataSet(command, transaction))
      End If
      ' Output reading happens only after the report's result sets are fully loaded into the
      ' DataSet.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
        return_value = database.GetParameterValue(command, "@RETURN_VALUE")
      End If
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@error"))) Then
        [error] = database.GetParameterValue(command, "@error")
      End If
      Return results
    Catch ex As Exception
      Throw ex
    Finally
      ' A caller-supplied transaction keeps its connection open after the report returns.
      If transaction Is Nothing Then
        If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
          command.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Configuration allowances for one employee. It takes the same inputs and overload pattern as
  ''' pr_s_getEmpAllowances but calls a different procedure.
  ''' </summary>
  Public Shared Function pr_s_getEmployeeConfigurationAllowances(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Runs with the default connection string and no transaction.
    Return pr_s_getEmployeeConfigurationAllowances(Nothing, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployeeConfigurationAllowances(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet

    ' Runs against the named connection string outside any transaction.
    Return pr_s_getEmployeeConfigurationAllowances(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_s_getEmployeeConfigurationAllowances(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Runs within the caller's transaction on the default name.
    Return pr_s_getEmployeeConfigurationAllowances(transaction, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployeeConfigurationAllowances(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet


    Dim database As Database = Nothing
    If (String.IsNullOrEmpty(connectionStringName)) Then
      database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
    Else
      database = DatabaseFactory.CreateDatabase(connectionStringName)
    End If
    Dim command As DbCommand = database.GetStoredProcCommand("pr_s_getEmployeeConfigurationAllowances")
    database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
    If (Not p_employeeid Is Nothing) Then
      database.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
    Else
      database.AddParameter(command, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
    ' The error output uses the same 4000 limit as the other wrappers.
    command.Parameters("@error").Size = 4000
    If (Not debug Is Nothing) Then
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
    Else
      database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
    End If
    Try
      command.CommandTimeout = ConfigManager.CommandTimeOut
      Dim results As DataSet
      ' Without a transaction, the call does not take part in any caller's unit of work.
      If (transaction Is Nothing) Then
        results = (database.ExecuteDataSet(command))
      Else
        results = (database.ExecuteDataSet(command, transaction))
      End If
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
        return_value = database.GetParameterValue(command, "@RETURN_VALUE")
      End If
      ' A NULL @error leaves the caller's string untouched.
      If (Not Information.IsDBNull(database.GetParameterValue(command, "@error"))) Then
        [error] = database.GetParameterValue(command, "@error")
      End If
      Return results
    Catch ex As Exception
      Throw ex
    Finally
      ' The connection is closed only when no caller transaction owns it.
      If transaction Is Nothing Then
        If (Not command.Connection Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
          command.Connection.Close()
        End If
      End If
    End Try
  End Function
  ''' <summary>
  ''' Configuration deductions for one employee, using the same overload pattern and single employee
  ''' id input.
  ''' </summary>
  Public Shared Function pr_s_getEmployeeConfigurationDeductions(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Forwards with Nothing for both the transaction and the connection string name.
    Return pr_s_getEmployeeConfigurationDeductions(Nothing, return_value, p_employeeid, [error], debug, Nothing)
  End Function

  Public Shared Function pr_s_getEmployeeConfigurationDeductions(ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean), _
ByVal connectionStringName As String) As DataSet

    ' Forwards with the caller's connection string name and no transaction.
    Return pr_s_getEmployeeConfigurationDeductions(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
  End Function

  Public Shared Function pr_s_getEmployeeConfigurationDeductions(ByVal transaction As System.Data.Common.DbTransaction, _
ByRef return_value As System.Nullable(Of Integer), _
ByVal p_employeeid As System.Nullable(Of Integer), _
ByRef [error] As String, _
ByVal debug As System.Nullable(Of Boolean)) As DataSet

    ' Forwards to the full pr_s_getEmployeeConfigurationDeductions with Nothing for the connection
    ' string name, so the default name is used while the caller's transaction is kept.
    Return pr_s_getEmployeeConfigurationDeductions(transaction, return_value, p_employeeid, [error], debug, Nothing)
  End Function

End Class
