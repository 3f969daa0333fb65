' Wraps several SQL Server stored procedures as shared functions that return the procedure's
' result sets as a DataSet and pass its return code and output strings back through ByRef
' arguments. For each procedure, the shorter overloads supply a null transaction, a null
' connection string name, or both, and forward to the longest overload, which does all the work.
' That core overload picks a Database from the given or default connection name and builds a
' stored procedure command with one parameter per data argument. It then runs the command inside
' the caller's transaction or on its own connection, copies non-null output values back, and
' closes any connection it opened. The default connection name and the command timeout are read
' from ConfigManager on every call.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
Partial Public Class SqlStoredProcedureExecutor
    
    ''' <summary>
    ''' Runs pr_c_GetNPAAccounts with an optional account setting id. Passing a transaction enlists
    ''' the call in the caller's work, and passing a connection string name overrides the configured
    ''' default. return_value and error are ByRef and are overwritten only when the procedure
    ''' returns a non-null value for them, so a NULL result leaves the caller's prior values in
    ''' place.
    ''' </summary>
    Public Shared Function [pr_c_GetNPAAccounts](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_npaaccountsettingid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        ' String.IsNullOrEmpty treats Nothing and an empty name alike, so both fall back to
        ' ConfigManager.ConnectionStringName. Any other text is handed to DatabaseFactory as the
        ' name of a configured connection, so a misspelled name fails here, before any parameter
        ' is built.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As DbCommand
        ' GetStoredProcCommand makes the command a stored procedure call, so the values added
        ' below travel as named parameters rather than being spliced into SQL text.
        _cmd = _db.GetStoredProcCommand("pr_c_GetNPAAccounts")
        ' A ReturnValue parameter is not sent to the server, so the incoming return_value only
        ' seeds the parameter object. After execution the parameter holds the integer from the
        ' procedure's RETURN statement.
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Each nullable input is sent as DBNull.Value when it has no value, so the procedure sees
        ' SQL NULL. For example, a p_npaaccountsettingid of Nothing sends NULL, while 12 sends the
        ' Int32 12.
        If p_npaaccountsettingid.HasValue Then
            _db.AddParameter(_cmd, "@p_npaAccountSettingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [p_npaaccountsettingid])
        Else
            _db.AddParameter(_cmd, "@p_npaAccountSettingId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @Error is InputOutput: the caller's current error string goes in and the procedure's
        ' value comes back. AnsiString maps it to a non-Unicode string type.
        _db.AddParameter(_cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size, and returned text is capped at
        ' 4000 characters. Lookups by name must use exactly the spelling passed to AddParameter,
        ' both here and in the read-back below.
        _cmd.Parameters.Item("@Error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout is set per command from ConfigManager.CommandTimeOut, in seconds as
            ' DbCommand.CommandTimeout defines it, so changing that setting affects every wrapper
            ' in this class.
            _cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            ' With no transaction, the Database supplies the connection for this one call. With a
            ' transaction, the command runs on that transaction's connection, so its effects
            ' commit or roll back together with the caller's other statements.
            If (transaction Is Nothing) Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet returns, when the result sets have
            ' been consumed and the output parameters are populated. Each copy is guarded by a
            ' DBNull check, so a NULL output leaves the ByRef argument holding whatever the caller
            ' passed in.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the return parameter converts directly to Nullable(Of
                ' Integer), so the caller receives the procedure's RETURN code.
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Error")) Then
                [error] = CType(_db.GetParameterValue(_cmd, "@Error"), String)
            End If
            Return _result
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed here only when this method owned it, because a
            ' caller-supplied transaction's connection must stay open for the caller's later
            ' commands. The Nothing and state checks stop the close from failing when no
            ' connection was attached or it is already closed.
            If ((transaction Is Nothing) AndAlso (Not (_cmd.Connection) Is Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open)) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Convenience overload for pr_c_GetNextPriorityPrintOrder with no transaction and the default
    ''' connection, so the call runs on a connection of its own that the core overload closes.
    ''' </summary>
    Public Shared Function [pr_c_GetNextPriorityPrintOrder](ByRef [return_value] As Nullable(Of Integer), ByVal [p_parentpriorityid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Nothing is typed as DbTransaction so the argument lines up with the core overload's
        ' first parameter. The trailing Nothing selects the configured default connection name.
        Return SqlStoredProcedureExecutor.pr_c_GetNextPriorityPrintOrder(CType(Nothing, DbTransaction), [return_value], p_parentpriorityid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same as the previous overload, but with a named connection, and an empty or null name still
    ''' falls back to the default.
    ''' </summary>
    Public Shared Function [pr_c_GetNextPriorityPrintOrder](ByRef [return_value] As Nullable(Of Integer), ByVal [p_parentpriorityid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetNextPriorityPrintOrder(CType(Nothing, DbTransaction), [return_value], p_parentpriorityid, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Enlists the call in the caller's transaction and uses the default connection name. The
    ''' caller stays responsible for commit, rollback and closing that transaction's connection.
    ''' </summary>
    Public Shared Function [pr_c_GetNextPriorityPrintOrder](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_parentpriorityid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetNextPriorityPrintOrder(transaction, [return_value], p_parentpriorityid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Core overload for pr_c_GetNextPriorityPrintOrder, taking an optional parent priority id. It
    ''' follows the same sequence as pr_c_GetNPAAccounts: resolve the database, add parameters,
    ''' execute, copy outputs back, then close the connection if this method owned it.
    ''' </summary>
    Public Shared Function [pr_c_GetNextPriorityPrintOrder](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_parentpriorityid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As DbCommand
        _cmd = _db.GetStoredProcCommand("pr_c_GetNextPriorityPrintOrder")
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' A parent priority id of Nothing reaches the procedure as NULL, while a value such as 5
        ' is sent as Int32.
        If p_parentpriorityid.HasValue Then
            _db.AddParameter(_cmd, "@p_parentPriorityId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [p_parentpriorityid])
        Else
            _db.AddParameter(_cmd, "@p_parentPriorityId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' This procedure's error parameter is spelled @error in lower case, and the Size and
        ' read-back lines use the same spelling, so renaming it means changing all three.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            ' The DataSet is the only carrier of the procedure's rows; return_value and error
            ' carry status alone.
            If (transaction Is Nothing) Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
            End If
            Return _result
        Catch e As Exception
            Throw e
        Finally
            ' A caller's transaction keeps its connection open after this call, as in the other
            ' wrappers.
            If ((transaction Is Nothing) AndAlso (Not (_cmd.Connection) Is Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open)) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Overload for pr_c_GetProcedureName with no transaction and the default connection. It takes
    ''' an account head id and returns the procedure's result sets.
    ''' </summary>
    Public Shared Function [pr_c_GetProcedureName](ByRef [return_value] As Nullable(Of Integer), ByVal [p_accountheadid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetProcedureName(CType(Nothing, DbTransaction), [return_value], [p_accountheadid], [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Named-connection variant that still runs outside any caller transaction.
    ''' </summary>
    Public Shared Function [pr_c_GetProcedureName](ByRef [return_value] As Nullable(Of Integer), ByVal [p_accountheadid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetProcedureName(CType(Nothing, DbTransaction), [return_value], [p_accountheadid], [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant that uses the default connection name.
    ''' </summary>
    Public Shared Function [pr_c_GetProcedureName](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_accountheadid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetProcedureName(transaction, [return_value], [p_accountheadid], [error], debug, Nothing)
    End Function

    Public Shared Function [pr_c_GetProcedureName](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_accountheadid] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As DbCommand
        _cmd = _db.GetStoredProcCommand("pr_c_GetProcedureName")
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' A missing account head id reaches the procedure as NULL; how it treats NULL is up to the
        ' procedure.
        If p_accountheadid.HasValue Then
            _db.AddParameter(_cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [p_accountheadid])
        Else
            _db.AddParameter(_cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        _db.AddParameter(_cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters.Item("@Error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If (transaction Is Nothing) Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' If the procedure sets @Error, the ByRef error receives that text even though a
            ' DataSet is also returned, so callers should inspect error as well as the result.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Error")) Then
                [error] = CType(_db.GetParameterValue(_cmd, "@Error"), String)
            End If
            Return _result
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) AndAlso (Not (_cmd.Connection) Is Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open)) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' pr_c_GetRSQFdLienInfo takes no data inputs, so its overloads differ only in whether they
    ''' pass a transaction and a connection name.
    ''' </summary>
    Public Shared Function [pr_c_GetRSQFdLienInfo](ByRef [return_value] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetRSQFdLienInfo(CType(Nothing, DbTransaction), [return_value], [error], debug, Nothing)
    End Function

    Public Shared Function [pr_c_GetRSQFdLienInfo](ByRef [return_value] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetRSQFdLienInfo(CType(Nothing, DbTransaction), [return_value], [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant; the caller keeps ownership of the transaction's connection.
    ''' </summary>
    Public Shared Function [pr_c_GetRSQFdLienInfo](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetRSQFdLienInfo(transaction, [return_value], [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Core overload for pr_c_GetRSQFdLienInfo. Its only parameters are the return value, the error
    ''' string and the debug flag.
    ''' </summary>
    Public Shared Function [pr_c_GetRSQFdLienInfo](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As DbCommand
        _cmd = _db.GetStoredProcCommand("pr_c_GetRSQFdLienInfo")
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Both @error and @debug are spelled in lower case for this procedure, and every later
        ' lookup must use that spelling.
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters.Item("@error").Size = 4000
        ' A debug of Nothing sends NULL, leaving the procedure to decide what a missing flag
        ' means.
        If debug.HasValue Then
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If (transaction Is Nothing) Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' As elsewhere, a NULL @error keeps the caller's incoming error text unchanged.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
            End If
            Return _result
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) AndAlso (Not (_cmd.Connection) Is Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open)) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' pr_c_GetSuitLoanAccount takes loan and org element ids and has a second InputOutput string,
    ''' return_query, besides error. The procedure's value replaces return_query only when it is
    ''' non-null.
    ''' </summary>
    Public Shared Function [pr_c_GetSuitLoanAccount](ByRef [return_value] As Nullable(Of Integer), ByVal [loanid] As Nullable(Of Integer), ByVal [orgelementid] As Nullable(Of Integer), ByRef [return_query] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetSuitLoanAccount(CType(Nothing, DbTransaction), [return_value], [loanid], [orgelementid], [return_query], [error], debug, Nothing)
    End Function

    Public Shared Function [pr_c_GetSuitLoanAccount](ByRef [return_value] As Nullable(Of Integer), ByVal [loanid] As Nullable(Of Integer), ByVal [orgelementid] As Nullable(Of Integer), ByRef [return_query] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetSuitLoanAccount(CType(Nothing, DbTransaction), [return_value], [loanid], [orgelementid], [return_query], [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant with the default connection name.
    ''' </summary>
    Public Shared Function [pr_c_GetSuitLoanAccount](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [loanid] As Nullable(Of Integer), ByVal [orgelementid] As Nullable(Of Integer), ByRef [return_query] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_GetSuitLoanAccount(transaction, [return_value], [loanid], [orgelementid], [return_query], [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Core overload for pr_c_GetSuitLoanAccount. It adds two independent nullable ids, so either
    ''' one, both or neither may reach the procedure as NULL.
    ''' </summary>
    Public Shared Function [pr_c_GetSuitLoanAccount](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [loanid] As Nullable(Of Integer), ByVal [orgelementid] As Nullable(Of Integer), ByRef [return_query] As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As DbCommand
        _cmd = _db.GetStoredProcCommand("pr_c_GetSuitLoanAccount")
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        If loanid.HasValue Then
            _db.AddParameter(_cmd, "@LoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [loanid])
        Else
            _db.AddParameter(_cmd, "@LoanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If orgelementid.HasValue Then
            _db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [orgelementid])
        Else
            _db.AddParameter(_cmd, "@OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' return_query goes in with the caller's current value and comes back with the
        ' procedure's, under the same 4000-character cap as @error.
        _db.AddParameter(_cmd, "@Return_Query", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [return_query])
        _cmd.Parameters.Item("@Return_Query").Size = 4000
        _db.AddParameter(_cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        _cmd.Parameters.Item("@error").Size = 4000
        If debug.HasValue Then
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If (transaction Is Nothing) Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            ' return_query and error are copied independently, so one can be updated while the
            ' other, being NULL, keeps the caller's value.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@Return_Query")) Then
                [return_query] = CType(_db.GetParameterValue(_cmd, "@Return_Query"), String)
            End If
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@error")) Then
                [error] = CType(_db.GetParameterValue(_cmd, "@error"), String)
            End If
            Return _result
        Catch e As Exception
            Throw e
        Finally
            If ((transaction Is Nothing) AndAlso (Not (_cmd.Connection) Is Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open)) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' pr_c_LoanDailyBalances has no error argument, so apart from the DataSet only return_value
    ''' comes back. It takes an optional date range, account head and account ids, an
    ''' unposted-interest flag and a user id.
    ''' </summary>
    Public Shared Function [pr_c_LoanDailyBalances](ByRef [return_value] As Nullable(Of Integer), ByVal [p_startdate] As Nullable(Of Date), ByVal [p_enddate] As Nullable(Of Date), ByVal [p_accountheadid] As Nullable(Of Integer), ByVal [p_accountid] As Nullable(Of Integer), ByVal [p_calculateunpostedinterest] As Nullable(Of Boolean), ByVal [p_userid] As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_LoanDailyBalances(CType(Nothing, DbTransaction), [return_value], [p_startdate], [p_enddate], [p_accountheadid], [p_accountid], [p_calculateunpostedinterest], [p_userid], debug, Nothing)
    End Function

    Public Shared Function [pr_c_LoanDailyBalances](ByRef [return_value] As Nullable(Of Integer), ByVal [p_startdate] As Nullable(Of Date), ByVal [p_enddate] As Nullable(Of Date), ByVal [p_accountheadid] As Nullable(Of Integer), ByVal [p_accountid] As Nullable(Of Integer), ByVal [p_calculateunpostedinterest] As Nullable(Of Boolean), ByVal [p_userid] As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_LoanDailyBalances(CType(Nothing, DbTransaction), [return_value], [p_startdate], [p_enddate], [p_accountheadid], [p_accountid], [p_calculateunpostedinterest], [p_userid], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Transaction variant; a long balance run inside the caller's transaction is still bounded by
    ''' the configured command timeout.
    ''' </summary>
    Public Shared Function [pr_c_LoanDailyBalances](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_startdate] As Nullable(Of Date), ByVal [p_enddate] As Nullable(Of Date), ByVal [p_accountheadid] As Nullable(Of Integer), ByVal [p_accountid] As Nullable(Of Integer), ByVal [p_calculateunpostedinterest] As Nullable(Of Boolean), ByVal [p_userid] As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_c_LoanDailyBalances(transaction, [return_value], [p_startdate], [p_enddate], [p_accountheadid], [p_accountid], [p_calculateunpostedinterest], [p_userid], debug, Nothing)
    End Function

    ''' <summary>
    ''' Core overload for pr_c_LoanDailyBalances. It sends six optional inputs plus debug and reads
    ''' back only the return code.
    ''' </summary>
    Public Shared Function [pr_c_LoanDailyBalances](ByVal transaction As DbTransaction, ByRef [return_value] As Nullable(Of Integer), ByVal [p_startdate] As Nullable(Of Date), ByVal [p_enddate] As Nullable(Of Date), ByVal [p_accountheadid] As Nullable(Of Integer), ByVal [p_accountid] As Nullable(Of Integer), ByVal [p_calculateunpostedinterest] As Nullable(Of Boolean), ByVal [p_userid] As Nullable(Of Integer), ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim _db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            _db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            _db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim _cmd As DbCommand
        _cmd = _db.GetStoredProcCommand("pr_c_LoanDailyBalances")
        _db.AddParameter(_cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])
        ' Dates are sent as DbType.DateTime, and a start or end date without a value reaches the
        ' procedure as NULL for that bound.
        If p_startdate.HasValue Then
            _db.AddParameter(_cmd, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, [p_startdate])
        Else
            _db.AddParameter(_cmd, "@p_startDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_enddate.HasValue Then
            _db.AddParameter(_cmd, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, [p_enddate])
        Else
            _db.AddParameter(_cmd, "@p_endDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            _db.AddParameter(_cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [p_accountheadid])
        Else
            _db.AddParameter(_cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_accountid.HasValue Then
            _db.AddParameter(_cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [p_accountid])
        Else
            _db.AddParameter(_cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The unposted-interest flag is three-valued: True, False, or NULL when the argument is
        ' Nothing.
        If p_calculateunpostedinterest.HasValue Then
            _db.AddParameter(_cmd, "@p_calculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [p_calculateunpostedinterest])
        Else
            _db.AddParameter(_cmd, "@p_calculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_userid.HasValue Then
            _db.AddParameter(_cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, [p_userid])
        Else
            _db.AddParameter(_cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If debug.HasValue Then
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            _db.AddParameter(_cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            _cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim _result As DataSet
            If (transaction Is Nothing) Then
                _result = _db.ExecuteDataSet(_cmd)
            Else
                _result = _db.ExecuteDataSet(_cmd, transaction)
            End If
            ' Only the return value is read back here, since this procedure declares no output
            ' strings in this wrapper.
            If Not IsDBNull(_db.GetParameterValue(_cmd, "@RETURN_VALUE")) Then
                [return_value] = CType(_db.GetParameterValue(_cmd, "@RETURN_VALUE"), Nullable(Of Integer))
            End If
            Return _result
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when this call opened it; with a transaction, the
            ' caller must close it after committing or rolling back.
            If ((transaction Is Nothing) AndAlso (Not (_cmd.Connection) Is Nothing) AndAlso (_cmd.Connection.State = ConnectionState.Open)) Then
                _cmd.Connection.Close()
            End If
        End Try
    End Function
End Class
