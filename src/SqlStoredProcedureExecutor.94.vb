' Wraps several stored procedures so that callers can run each one by name and get its result sets
' back as a DataSet. Most procedures also have shorter overloads that forward to one full
' overload, which takes an optional transaction and connection string name. The full overload
' picks the database from that name or from ConfigManager's default, then binds every parameter,
' sending DBNull for missing values. It runs the command inside or outside the transaction and
' copies the return value, plus any @error text, back through ByRef arguments. It closes the
' connection afterwards only when no transaction was given.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeData".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Filled in by the branch below; every later step uses this instance to build, bind and
        ' execute the command.
        Dim db As Database = Nothing

        ' Either Nothing or an empty name selects the default connection from ConfigManager, which
        ' is how the shorter overloads reach the configured database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' The command is created by this Database, so its parameters and execution use the same
        ' provider as the chosen connection.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetEmployeeData")
        ' The value passed in here is only a placeholder, because a ReturnValue parameter receives
        ' data and sends none; the real value is read back after execution.
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing id is still bound, as DBNull.Value, so the parameter list never changes shape;
        ' employeeid = Nothing reaches the procedure as SQL NULL, while 42 is sent as 42.
        If employeeid.HasValue Then
            db.AddParameter(comm, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, employeeid)
        Else
            db.AddParameter(comm, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput means the caller's current text goes in and whatever the procedure leaves in
        ' @error comes back into [error] after execution.
        db.AddParameter(comm, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Size is set after AddParameter through the same name, and it bounds the text the
        ' parameter carries to 4000 characters; a lookup under a different spelling would not find
        ' this parameter.
        comm.Parameters("@error").Size = 4000
        ' Same rule as the id: no value is bound as SQL NULL rather than omitted.
        If debug.HasValue Then
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' The timeout comes from shared configuration and must be set before either execute
            ' call to take effect.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' With no transaction the library supplies the connection; with one, the command joins
            ' the caller's transaction and its connection.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' Output and return parameters can be read only after ExecuteDataSet has finished; a
            ' DBNull leaves the caller's variable as it was passed in.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If
            ' If the procedure leaves @error NULL, [error] keeps its input text rather than being
            ' set to Nothing.
            If Not IsDBNull(db.GetParameterValue(comm, "@error")) Then
                [error] = CType(db.GetParameterValue(comm, "@error"), String)
            End If

            ' The Finally block still runs before the DataSet reaches the caller.
            Return results

        Catch e As Exception
            Throw e
        Finally
            ' Only a connection this call owns is closed; a transaction's connection belongs to
            ' the caller, who still needs it open to commit or roll back.
            If transaction Is Nothing Then
                ' The connection may be Nothing or already closed, for example when execution
                ' failed early, so both are checked before Close.
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    Public Shared Function Pr_h_GetEmployeeDetails(ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with no transaction and Nothing as the name, so the default configured database
        ' is used and the connection is closed when the call ends.
        Dim _returnValue As DataSet = Pr_h_GetEmployeeDetails(Nothing, return_value, p_employeeid, [error], debug, Nothing)
        Return _returnValue
    End Function

    Public Shared Function Pr_h_GetEmployeeDetails(ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        ' Forwards with Nothing as the transaction, so the named database's connection is released
        ' once the call ends.
        Dim _returnValue As DataSet = Pr_h_GetEmployeeDetails(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
        Return _returnValue
    End Function

    Public Shared Function Pr_h_GetEmployeeDetails(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Passes Nothing as the name, so the Database object is built from the default configured
        ' connection while the command runs in the caller's transaction.
        Dim _returnValue As DataSet = Pr_h_GetEmployeeDetails(transaction, return_value, p_employeeid, [error], debug, Nothing)
        Return _returnValue
    End Function

    Public Shared Function Pr_h_GetEmployeeDetails(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Assigned from either the caller's connection name or ConfigManager's default, never left
        ' Nothing on the path below.
        Dim db As Database = Nothing

        ' Same fallback as the other wrappers: Nothing or an empty name means the configured
        ' default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' The procedure name passed here is the one the server is asked to run; it is case-matched
        ' as written.
        Dim comm As DbCommand = db.GetStoredProcCommand("Pr_h_GetEmployeeDetails")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_employeeid.HasValue Then
            ' The parameter is spelled @p_EmployeeId here, unlike @p_employeeId in the referees
            ' wrapper; each name must match what its procedure declares.
            db.AddParameter(comm, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            ' A Nothing id becomes SQL NULL, so the parameter is still present for the procedure.
            db.AddParameter(comm, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] text is both sent and, after execution, replaced by the procedure's
        ' value when that is not NULL.
        db.AddParameter(comm, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Caps @error at 4000 characters, both for the text sent in and for the text read back.
        comm.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Applied before execution, whichever branch below runs.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' Nothing means a standalone call; otherwise the command is enlisted in the given
            ' transaction.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' The return value is copied only when the server supplied one; otherwise return_value
            ' keeps its incoming value.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If
            ' Read from the same command after execution, so the out text reflects what the
            ' procedure last assigned.
            If Not IsDBNull(db.GetParameterValue(comm, "@error")) Then
                [error] = CType(db.GetParameterValue(comm, "@error"), String)
            End If

            ' Results are returned before the Finally block closes any connection this call
            ' opened.
            Return results

        Catch e As Exception
            Throw e
        Finally
            ' Skipped when a transaction was passed, leaving the caller's connection open for its
            ' remaining work.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeList".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeList(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with no transaction and the default connection; the list procedure takes no id.
        Dim _returnValue As DataSet = pr_h_GetEmployeeList(Nothing, return_value, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeList".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeList(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        ' Forwards without a transaction, using the caller's named connection or the default when
        ' the name is empty.
        Dim _returnValue As DataSet = pr_h_GetEmployeeList(Nothing, return_value, [error], debug, connectionStringName)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeList".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeList(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards the caller's transaction with the default connection name.
        Dim _returnValue As DataSet = pr_h_GetEmployeeList(transaction, return_value, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeList".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeList(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' Set below from the connection name; every later call depends on it.
        Dim db As Database = Nothing

        ' An empty or Nothing name selects ConfigManager's default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' This procedure receives only @Error and @Debug besides its return value; no filter is
        ' bound.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetEmployeeList")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Spelled @Error with a capital E, and the lookups for size and read-back below use the
        ' same spelling, so a rename must change all three together.
        db.AddParameter(comm, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        comm.Parameters("@Error").Size = 4000
        ' A Nothing debug flag is sent as SQL NULL rather than left out.
        If debug.HasValue Then
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Configured timeout, set before execution.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' Without a transaction the command runs on its own connection; with one, on the
            ' transaction's.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' A DBNull return value leaves return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If
            ' Copies the procedure's @Error text into [error] only when it is not NULL.
            If Not IsDBNull(db.GetParameterValue(comm, "@Error")) Then
                [error] = CType(db.GetParameterValue(comm, "@Error"), String)
            End If

            Return results

        Catch e As Exception
            Throw e
        Finally
            ' Closes only a connection this call owns; with a transaction, the caller keeps it
            ' open.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeOtherData".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeOtherData(ByRef return_value As Int32?, ByVal employeeid As Int32?, ByVal searchtype As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with no transaction and the default connection, passing the id and search type
        ' through unchanged.
        Dim _returnValue As DataSet = pr_h_GetEmployeeOtherData(Nothing, return_value, employeeid, searchtype, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeOtherData".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeOtherData(ByRef return_value As Int32?, ByVal employeeid As Int32?, ByVal searchtype As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        ' Forwards without a transaction, using the caller's connection name.
        Dim _returnValue As DataSet = pr_h_GetEmployeeOtherData(Nothing, return_value, employeeid, searchtype, [error], debug, connectionStringName)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeOtherData".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeOtherData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal employeeid As Int32?, ByVal searchtype As String, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards the caller's transaction with the default connection name.
        Dim _returnValue As DataSet = pr_h_GetEmployeeOtherData(transaction, return_value, employeeid, searchtype, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeOtherData".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeOtherData(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal employeeid As Int32?, ByVal searchtype As String, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Nothing or an empty connection name falls back to ConfigManager's default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' This procedure takes a search type alongside the id, so it has one more parameter than
        ' the other id-based wrappers.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetEmployeeOtherData")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing id becomes SQL NULL; 7 is sent as 7.
        If employeeid.HasValue Then
            db.AddParameter(comm, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, employeeid)
        Else
            db.AddParameter(comm, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Strings are checked with IsNot Nothing rather than HasValue because String is a
        ' reference type; only Nothing maps to SQL NULL.
        If searchtype IsNot Nothing Then
            db.AddParameter(comm, "@searchType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, searchtype)
        Else
            db.AddParameter(comm, "@searchType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size 15 limits the search type carried by this parameter to 15 characters, so a longer
        ' value is cut to its first 15.
        comm.Parameters("@searchType").Size = 15
        ' The caller's [error] goes in; the procedure's @error text comes back after execution.
        db.AddParameter(comm, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        comm.Parameters("@error").Size = 4000
        ' A Nothing debug flag is bound as SQL NULL.
        If debug.HasValue Then
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Set before execution so that it applies to either branch.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' Joins the caller's transaction when one is given; otherwise the command runs
            ' standalone.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' A DBNull return value keeps return_value as passed in.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If
            ' [error] changes only when @error comes back non-NULL.
            If Not IsDBNull(db.GetParameterValue(comm, "@error")) Then
                [error] = CType(db.GetParameterValue(comm, "@error"), String)
            End If

            Return results

        Catch e As Exception
            Throw e
        Finally
            ' With a transaction the connection is left open for the caller.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeReferees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeReferees(ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with no transaction and the default connection.
        Dim _returnValue As DataSet = pr_h_GetEmployeeReferees(Nothing, return_value, p_employeeid, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeReferees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeReferees(ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        ' Forwards without a transaction, using the given connection name.
        Dim _returnValue As DataSet = pr_h_GetEmployeeReferees(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeReferees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeReferees(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards the caller's transaction with the default connection name.
        Dim _returnValue As DataSet = pr_h_GetEmployeeReferees(transaction, return_value, p_employeeid, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployeeReferees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployeeReferees(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Nothing or an empty name uses the configured default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' Built from the chosen Database so that binding and execution share its provider.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetEmployeeReferees")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_employeeid.HasValue Then
            ' Spelled @p_employeeId here, with a lower-case e, matching this procedure's own
            ' parameter name rather than the details wrapper's spelling.
            db.AddParameter(comm, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(comm, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' [error] is sent in and, if the procedure sets it, replaced afterwards.
        db.AddParameter(comm, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        comm.Parameters("@error").Size = 4000
        ' The debug flag follows the same null rule as the id.
        If debug.HasValue Then
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(comm, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Configured timeout, applied before either execute call.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' A Nothing transaction means a standalone call on the library's connection.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' The return value is copied only if the server returned one.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If
            ' Leaves [error] as passed in when @error is NULL.
            If Not IsDBNull(db.GetParameterValue(comm, "@error")) Then
                [error] = CType(db.GetParameterValue(comm, "@error"), String)
            End If

            Return results

        Catch e As Exception
            Throw e
        Finally
            ' Only closes connections opened outside a transaction.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployees(ByRef return_value As Int32?, ByVal select_criteria As String) As DataSet
        ' Forwards with no transaction and the default connection.
        Dim _returnValue As DataSet = pr_h_GetEmployees(Nothing, return_value, select_criteria, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployees(ByRef return_value As Int32?, ByVal select_criteria As String, ByVal connectionStringName As String) As DataSet
        ' Forwards without a transaction, using the named connection.
        Dim _returnValue As DataSet = pr_h_GetEmployees(Nothing, return_value, select_criteria, connectionStringName)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployees(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal select_criteria As String) As DataSet
        ' Forwards the caller's transaction with the default connection name.
        Dim _returnValue As DataSet = pr_h_GetEmployees(transaction, return_value, select_criteria, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetEmployees".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetEmployees(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal select_criteria As String, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Nothing or an empty name uses ConfigManager's default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' This procedure has no @error or @debug parameter; its only inputs are the return slot
        ' and @select_criteria.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetEmployees")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing criteria string is bound as SQL NULL; any other string is sent as given.
        If select_criteria IsNot Nothing Then
            db.AddParameter(comm, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, select_criteria)
        Else
            db.AddParameter(comm, "@select_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size 1000 bounds the criteria text this parameter carries.
        comm.Parameters("@select_criteria").Size = 1000
        Try

            ' Set before execution, as in the other wrappers.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' Runs standalone or inside the caller's transaction.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' Only the return value comes back here, since no @error parameter was bound.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If

            Return results

        Catch e As Exception
            Throw e
        Finally
            ' A transaction's connection stays open for the caller.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetLeaveAlloted".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetLeaveAlloted(ByRef return_value As Int32?, ByVal p_designationid As Int32?, ByVal p_financialyearid As Int32?) As DataSet
        ' Forwards with no transaction and the default connection.
        Dim _returnValue As DataSet = pr_h_GetLeaveAlloted(Nothing, return_value, p_designationid, p_financialyearid, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetLeaveAlloted".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetLeaveAlloted(ByRef return_value As Int32?, ByVal p_designationid As Int32?, ByVal p_financialyearid As Int32?, ByVal connectionStringName As String) As DataSet
        ' Forwards without a transaction, using the named connection.
        Dim _returnValue As DataSet = pr_h_GetLeaveAlloted(Nothing, return_value, p_designationid, p_financialyearid, connectionStringName)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetLeaveAlloted".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetLeaveAlloted(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_designationid As Int32?, ByVal p_financialyearid As Int32?) As DataSet
        ' Forwards the caller's transaction with the default connection name.
        Dim _returnValue As DataSet = pr_h_GetLeaveAlloted(transaction, return_value, p_designationid, p_financialyearid, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetLeaveAlloted".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetLeaveAlloted(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal p_designationid As Int32?, ByVal p_financialyearid As Int32?, ByVal connectionStringName As String) As DataSet

        Dim db As Database = Nothing

        ' Nothing or an empty name selects the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' Takes two ids and returns no error text, so no @error parameter is bound.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetLeaveAlloted")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each id is mapped on its own; designation 3 with a Nothing year sends 3 and SQL NULL.
        If p_designationid.HasValue Then
            db.AddParameter(comm, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_designationid)
        Else
            db.AddParameter(comm, "@p_designationId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A missing year id is still bound, as SQL NULL.
        If p_financialyearid.HasValue Then
            db.AddParameter(comm, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(comm, "@p_financialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Applied before execution.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' Joins the caller's transaction when one is given.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' A DBNull return value leaves return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If

            Return results

        Catch e As Exception
            Throw e
        Finally
            ' Closes only a connection this call owns.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetNextOfKins".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetNextOfKins(ByVal transaction As DbTransaction, ByRef return_value As Int32?, ByVal employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet

        ' This full overload comes before its shorter forwarding overloads; in Visual Basic
        ' declaration order does not affect which overload is called.
        Dim db As Database = Nothing

        ' Nothing or an empty name uses ConfigManager's default connection.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        ' Same parameter pattern as the employee-data wrapper: id, @error and a debug flag.
        Dim comm As DbCommand = db.GetStoredProcCommand("pr_h_GetNextOfKins")
        db.AddParameter(comm, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing id becomes SQL NULL.
        If employeeid.HasValue Then
            db.AddParameter(comm, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, employeeid)
        Else
            db.AddParameter(comm, "@employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] goes in; the procedure's text comes back after execution.
        db.AddParameter(comm, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Bounds @error to 4000 characters.
        comm.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' This procedure's flag is spelled @debug in lower case, unlike @Debug in the other
            ' wrappers.
            db.AddParameter(comm, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(comm, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try

            ' Set before execution.
            comm.CommandTimeout = ConfigManager.CommandTimeOut

            Dim results As DataSet
            ' Runs standalone or inside the caller's transaction.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(comm)
            Else
                results = db.ExecuteDataSet(comm, transaction)
            End If

            ' return_value keeps its input if the server returned NULL.
            If Not IsDBNull(db.GetParameterValue(comm, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(comm, "@RETURN_VALUE"), Int32?)
            End If
            ' [error] is replaced only by a non-NULL @error.
            If Not IsDBNull(db.GetParameterValue(comm, "@error")) Then
                [error] = CType(db.GetParameterValue(comm, "@error"), String)
            End If

            Return results

        Catch e As Exception
            Throw e
        Finally
            ' With a transaction the caller's connection is left open.
            If transaction Is Nothing Then
                If comm.Connection IsNot Nothing Then
                    If (comm.Connection.State = ConnectionState.Open) Then
                        comm.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetNextOfKins".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetNextOfKins(ByRef return_value As Int32?, ByVal employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) As DataSet
        ' Forwards with no transaction and the default connection.
        Dim _returnValue As DataSet = pr_h_GetNextOfKins(Nothing, return_value, employeeid, [error], debug, Nothing)
        Return _returnValue

    End Function

    '/// <summary>
    '/// This method provides access to stored procedure "pr_h_GetNextOfKins".
    '/// Note, all IN(Input) and INOUT (Input & Output parameters) must be passed in.
    '/// </summary>
    Public Shared Function pr_h_GetNextOfKins(ByRef return_value As Int32?, ByVal employeeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        ' Forwards without a transaction, using the named connection or, if it is empty, the
        ' default.
        Dim _returnValue As DataSet = pr_h_GetNextOfKins(Nothing, return_value, employeeid, [error], debug, connectionStringName)
        Return _returnValue

    End Function

End Class
