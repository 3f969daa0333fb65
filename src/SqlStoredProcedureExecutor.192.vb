' Runs named SQL Server stored procedures through the Enterprise Library data block and returns
' each one's result sets as a DataSet. Every procedure has several overloads: the shorter ones
' only forward to the full overload, filling in Nothing for the transaction and/or the connection
' string name. The full overload builds a stored-procedure command and binds each argument,
' turning an unset Nullable into SQL NULL. It then executes, copies the return code and the @error
' text back into the caller's ByRef variables, and closes the connection only when no transaction
' was supplied. The default connection name and the command timeout both come from ConfigManager.
Option Strict Off
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.SqlClient
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    
    
    '''<summary>
    '''pr_s_getExistingSalaryDetailWithoutBranch Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryDetailWithoutBranch(ByRef return_value As Nullable(Of Integer), ByVal p_salaryforyear As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Passing Nothing as the transaction makes the full overload run on a connection it
        ' manages itself and close that connection when finished.
        Return pr_s_getExistingSalaryDetailWithoutBranch(Nothing, return_value, p_salaryforyear, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getExistingSalaryDetailWithoutBranch Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryDetailWithoutBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_salaryforyear As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Nothing as the connection string name is caught by the String.IsNullOrEmpty check in the
        ' full overload, so the database named by ConfigManager.ConnectionStringName is used.
        Return pr_s_getExistingSalaryDetailWithoutBranch(transaction, return_value, p_salaryforyear, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getExistingSalaryDetailWithoutBranch Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryDetailWithoutBranch(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_salaryforyear As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Null and empty are treated the same way: both "" and Nothing select the configured
        ' default name. Any other text must be a connection name that DatabaseFactory can resolve,
        ' or CreateDatabase fails before any parameter is bound.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureName As String = "pr_s_getExistingSalaryDetailWithoutBranch"
        
        ' GetStoredProcCommand marks the command as a stored procedure, so storedProcedureName
        ' must match the procedure's name on the server exactly.
        Dim command As DbCommand = db.GetStoredProcCommand(storedProcedureName)
        ' For a ReturnValue parameter the server ignores whatever value is passed in, so the
        ' incoming return_value is never sent. The slot is only filled in once the command has
        ' run.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable with no value would box to Nothing, and ADO.NET treats a parameter whose
        ' Value is null as not supplied. Passing DBNull.Value instead sends an explicit SQL NULL.
        If p_salaryforyear.HasValue Then
            db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salaryforyear)
        Else
            db.AddParameter(command, "@p_salaryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is sent in both directions, so the caller's text reaches the procedure and the
        ' procedure's text comes back in the same variable.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size. Without one, the size would
        ' follow the input string, so an empty or short [error] would truncate the message
        ' returned. The lookup by name only works because @error was added on the line above.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' The timeout is read from ConfigManager on every call, so a change there applies to
            ' each command built afterwards.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction, ExecuteDataSet opens and uses its own connection. With one,
            ' the command runs on the transaction's connection and joins its unit of work.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' Output and return values can only be read after ExecuteDataSet has consumed every
            ' result set. The DBNull check leaves the caller's variable unchanged when the
            ' procedure returns nothing: if return_value went in as 5 and no value comes back, it
            ' stays 5.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the return slot is converted into the Nullable(Of Integer)
                ' that the caller holds by reference.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            ' The DataSet holds one DataTable for each result set the procedure produced, in the
            ' order they were returned.
            Return result
        Catch ex As Exception
            ' Any failure reaches the caller, and because the copy-back steps above were skipped,
            ' return_value and [error] keep the values the caller passed in.
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. With a transaction, the
            ' caller's connection stays open so further commands can share the transaction.
            ' AndAlso checks that Connection is not Nothing before State is read.
            If (transaction Is Nothing) AndAlso (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
        
    End Function
    
    '''<summary>
    '''pr_s_getExistingSalaryYearDetailDepartment Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryYearDetailDepartment(ByRef return_value As Nullable(Of Integer), ByVal p_salryforyear As Nullable(Of DateTime), ByVal p_departmentid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Passing both Nothing values sends this call to the configured default database on a
        ' connection that the full overload closes itself.
        Return pr_s_getExistingSalaryYearDetailDepartment(Nothing, return_value, p_salryforyear, p_departmentid, p_orgelementid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getExistingSalaryYearDetailDepartment Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryYearDetailDepartment(ByRef return_value As Nullable(Of Integer), ByVal p_salryforyear As Nullable(Of DateTime), ByVal p_departmentid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Only the connection choice is exposed here. Passing Nothing for the transaction gives
        ' the same self-managed connection as the overload above.
        Return pr_s_getExistingSalaryYearDetailDepartment(Nothing, return_value, p_salryforyear, p_departmentid, p_orgelementid, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getExistingSalaryYearDetailDepartment Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryYearDetailDepartment(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_salryforyear As Nullable(Of DateTime), ByVal p_departmentid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The transaction is forwarded unchanged, and the database name falls back to
        ' ConfigManager.ConnectionStringName because Nothing is passed for it.
        Return pr_s_getExistingSalaryYearDetailDepartment(transaction, return_value, p_salryforyear, p_departmentid, p_orgelementid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getExistingSalaryYearDetailDepartment Method 
    '''</summary>
    Public Shared Function pr_s_getExistingSalaryYearDetailDepartment(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_salryforyear As Nullable(Of DateTime), ByVal p_departmentid As Nullable(Of Integer), ByVal p_orgelementid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' The database is resolved before the command is built, because GetStoredProcCommand and
        ' AddParameter are called on that instance.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureName As String = "pr_s_getExistingSalaryYearDetailDepartment"
        
        Dim command As DbCommand = db.GetStoredProcCommand(storedProcedureName)
        ' The return slot is added first, followed by the inputs, @error and the debug flag.
        ' Parameters are bound by name, so the names must match the procedure's declarations.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The name @p_salryForYear is sent exactly as spelled here, so it has to stay identical to
        ' the procedure's own parameter name.
        If p_salryforyear.HasValue Then
            db.AddParameter(command, "@p_salryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salryforyear)
        Else
            db.AddParameter(command, "@p_salryForYear", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Each of the three inputs is set on its own. For example, a department id with no org
        ' element id sends the department value and NULL for @p_orgElementId.
        If p_departmentid.HasValue Then
            db.AddParameter(command, "@p_departmentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_departmentid)
        Else
            db.AddParameter(command, "@p_departmentId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' An unset org element id becomes SQL NULL rather than an omitted parameter, so the
        ' procedure always receives every declared argument.
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The size of 4000 sets the longest @error text the caller can receive from this
        ' procedure.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            ' This copy-back runs only after a successful ExecuteDataSet, so a procedure that
            ' fails mid-run never overwrites the caller's return_value.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' This runs in Finally, so the self-managed connection is released on both the success
            ' and the exception path.
            If (transaction Is Nothing) AndAlso (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
        
    End Function
    
    '''<summary>
    '''pr_s_getLeaveAllowanceDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveAllowanceDeduction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This is the simplest form: default database, no transaction. The procedure takes no
        ' inputs besides @error and the debug flag.
        Return pr_s_getLeaveAllowanceDeduction(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveAllowanceDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveAllowanceDeduction(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' The connection string name is passed through. When it is empty, the default name from
        ' ConfigManager is used instead.
        Return pr_s_getLeaveAllowanceDeduction(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveAllowanceDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The transaction is forwarded, so the result set is read inside the caller's transaction
        ' on its connection.
        Return pr_s_getLeaveAllowanceDeduction(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveAllowanceDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveAllowanceDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureName As String = "pr_s_getLeaveAllowanceDeduction"
        
        Dim command As DbCommand = db.GetStoredProcCommand(storedProcedureName)
        ' The return slot comes first, as in the other methods. The remaining parameters are
        ' @error and the debug flag only.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' The flag is spelled @debug here but @Debug in other methods of this file. Keep each
            ' spelling exactly as written when editing.
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' The same configured timeout applies here as to every other procedure in this file.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The return code reaches the caller only through the ByRef argument. The DataSet
                ' is the method's actual result.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' A procedure without inputs follows the same rule: the connection closes only if this
            ' method opened it.
            If (transaction Is Nothing) AndAlso (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
        
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeduction(ByRef return_value As Nullable(Of Integer), ByVal p_leavetypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The leave type id is passed through as given. Nothing reaches the server as SQL NULL.
        Return pr_s_getLeaveDeduction(Nothing, return_value, p_leavetypeid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeduction(ByRef return_value As Nullable(Of Integer), ByVal p_leavetypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' As in the other connection-name overloads, Nothing or an empty name selects
        ' ConfigManager.ConnectionStringName.
        Return pr_s_getLeaveDeduction(Nothing, return_value, p_leavetypeid, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_leavetypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' When a transaction is supplied, the full overload leaves its connection open after the
        ' command runs.
        Return pr_s_getLeaveDeduction(transaction, return_value, p_leavetypeid, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeduction Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeduction(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_leavetypeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureName As String = "pr_s_getLeaveDeduction"
        
        Dim command As DbCommand = db.GetStoredProcCommand(storedProcedureName)
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A leave type id such as 3 is sent as Int32 3. An unset id is sent as DBNull.Value.
        If p_leavetypeid.HasValue Then
            db.AddParameter(command, "@p_leaveTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_leavetypeid)
        Else
            db.AddParameter(command, "@p_leaveTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without a fixed size, the output size would follow the length of the incoming [error]
        ' string, so an empty input could cut off the returned message.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' CommandTimeout is set inside Try, so a failure here still reaches the Finally block
            ' that closes the connection.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' A procedure that ends without an explicit return status still produces a value
                ' in the return slot, and that value is copied back here.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' With a transaction, the caller owns the connection and must commit or roll back
            ' before closing it.
            If (transaction Is Nothing) AndAlso (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
        
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeductionDetails Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeductionDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This forwards with no transaction and the default database. The procedure has no inputs
        ' besides @error and @Debug.
        Return pr_s_getLeaveDeductionDetails(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeductionDetails Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeductionDetails(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' Here only the database is chosen by the caller. Connection opening and closing stay
        ' inside the full overload.
        Return pr_s_getLeaveDeductionDetails(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeductionDetails Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeductionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This form lets the query share the caller's transaction while using the default database
        ' name.
        Return pr_s_getLeaveDeductionDetails(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveDeductionDetails Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveDeductionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureName As String = "pr_s_getLeaveDeductionDetails"
        
        Dim command As DbCommand = db.GetStoredProcCommand(storedProcedureName)
        ' The parameters match those of pr_s_getLeaveAllowanceDeduction, except that the flag here
        ' is spelled @Debug.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        
        Try
            ' A command that runs past the configured timeout raises an exception. That exception
            ' leaves both ByRef arguments with their original values.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                ' The text copied back is whatever the procedure put in @error, up to the 4000
                ' size set above. A NULL output keeps the caller's previous string.
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
        
    End Function
    
    '''<summary>
    '''pr_s_getLeaveTypeList Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveTypeList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This is the plainest overload for the leave type list: no transaction and the default
        ' database.
        Return pr_s_getLeaveTypeList(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveTypeList Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveTypeList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' A named connection is supported. An empty name behaves the same as Nothing.
        Return pr_s_getLeaveTypeList(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveTypeList Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveTypeList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The transaction is forwarded, and the connection name defaults through the full
        ' overload.
        Return pr_s_getLeaveTypeList(transaction, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLeaveTypeList Method 
    '''</summary>
    Public Shared Function pr_s_getLeaveTypeList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        
        Dim storedProcedureName As String = "pr_s_getLeaveTypeList"
        
        Dim command As DbCommand = db.GetStoredProcCommand(storedProcedureName)
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' The flag uses the @debug spelling here. An unset debug value is sent as SQL NULL.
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
            ' The return code is read before @error. Both reads happen only after every result set
            ' has been loaded.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing only when there is no transaction keeps a caller's transaction usable for
            ' later commands on the same connection.
            If (transaction Is Nothing) AndAlso (Not (command.Connection) Is Nothing) AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try
        
    End Function
    
    '''<summary>
    '''pr_s_getLoan Method 
    '''</summary>
    Public Overloads Shared Function pr_s_getLoan(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' This getLoan form supplies Nothing for both the transaction and the connection name, so
        ' the default database and a self-closed connection are used.
        Return pr_s_getLoan(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    '''<summary>
    '''pr_s_getLoan Method 
    '''</summary>
    Public Overloads Shared Function pr_s_getLoan(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        ' This forwards the connection name with no transaction. An empty or null name falls back
        ' to ConfigManager.ConnectionStringName.
        Return pr_s_getLoan(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    '''<summary>
    '''pr_s_getLoan Method 
    '''</summary>
    Public Overloads Shared Function pr_s_getLoan(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' The caller's transaction is forwarded with no connection name, so the command runs on
        ' that transaction's connection, which is left open afterwards.
        Return pr_s_getLoan(transaction, return_value, [error], debug, Nothing)
    End Function
    
End Class
