' Wraps a set of stored procedures so callers can run each one and get its result sets back as a
' DataSet. Each full overload picks a Database from a connection string name, builds a stored
' procedure command, binds every nullable argument (sending DBNull.Value when it has no value),
' runs the command on its own connection or inside a caller's transaction, then copies the return
' value and the @error output back into the ByRef arguments. The shorter overloads only fill in
' Nothing for the transaction and/or the connection string name and forward to the matching full
' overload. Parameters must all be bound before execution, and output values are read only after
' ExecuteDataSet has returned.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    
    ''' <summary>
    ''' Full overload with no shorter forms in this class. Pass Nothing as transaction to run on a
    ''' connection the database opens itself, or a live DbTransaction to run inside it. return_value
    ''' and error are overwritten only when the procedure hands back non-null values, so otherwise
    ''' the caller keeps whatever it passed in.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardRetrunTransaction ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_date As System.[Nullable](Of DateTime), _
        p_branch As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        
        Dim db As Database = Nothing
        ' Nothing and an empty string are treated the same, so both fall back to
        ' ConfigManager.ConnectionStringName; for example, connectionStringName = "" resolves to
        ' the configured default rather than to a connection named "".
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name string and the parameter names below are bound exactly as written, so
        ' they must match the procedure's own declarations; this procedure uses @p_Date, @p_Branch
        ' and @Debug, with casing that differs from the other procedures in this class.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getInwardRetrunTransaction")
        ' The incoming return_value is attached, but a ReturnValue parameter is never sent to the
        ' server; it only receives the procedure's RETURN code, which is read back after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Boxing a Nullable without a value gives Nothing rather than a database null, so each
        ' optional input branches and passes DBNull.Value explicitly to send SQL NULL. For
        ' example, p_date = Nothing sends NULL, and p_date = a DateTime sends that DateTime.
        If p_date.HasValue Then
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        Else
            db.AddParameter(dbCommand, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same null handling as @p_Date: p_branch = 12 sends 12, and p_branch = Nothing sends
        ' NULL.
        If p_branch.HasValue Then
            db.AddParameter(dbCommand, "@p_Branch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branch)
        Else
            db.AddParameter(dbCommand, "@p_Branch", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput means the caller's current error text is sent in as well as received, so a
        ' stale message left in the variable reaches the procedure. The parameter is AnsiString,
        ' so it is sent as non-Unicode text.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size before execution. 4000 caps
        ' the text that can come back, and the parameter is looked up by the exact name used in
        ' AddParameter.
        dbCommand.Parameters("@error").Size = 4000
        ' Debug follows the same pattern as the other inputs: True or False is sent as is, and
        ' Nothing becomes SQL NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and is applied to this command only, right
            ' before it runs.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
    
            ' Without a transaction, Enterprise Library's ExecuteDataSet manages its own
            ' connection. With a transaction, the command runs on that transaction's connection,
            ' and committing or rolling back stays with the caller.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has filled every result
            ' set. The DBNull check means a NULL from the procedure leaves the caller's variable
            ' unchanged instead of failing the cast.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                ' CType unboxes the Integer return code into Nullable(Of Integer); for example, a
                ' procedure ending with RETURN 0 sets return_value to 0.
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' If the procedure leaves @error NULL, the caller's original string stays as it was,
            ' including a message from an earlier call.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
    
            ' The DataSet is handed back before the Finally block runs, so the connection cleanup
            ' below happens after the result is already built.
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup closes only a connection the command owns; a connection belonging to the
            ' caller's transaction is left open so later commands in that transaction still work.
            ' Each check guards a case where the connection is absent or already closed.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Shortest form: no transaction and the default connection string, forwarding Nothing for
    ''' both.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnMemo ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_asondate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        ' The ByRef arguments pass straight through, so values written by the full overload reach
        ' the original caller.
        Return pr_x_r_getInwardReturnMemo(Nothing, return_value, p_asondate, p_bankid, p_branchid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Uses a named connection string without a transaction; an empty name still falls back to the
    ''' default in the full overload.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnMemo ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_asondate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        Return pr_x_r_getInwardReturnMemo(Nothing, return_value, p_asondate, p_bankid, p_branchid, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name. The
    ''' transaction's connection is what actually executes the command.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnMemo ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_asondate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        Return pr_x_r_getInwardReturnMemo(transaction, return_value, p_asondate, p_bankid, p_branchid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Full overload for pr_x_r_getInwardReturnMemo. Its flow matches
    ''' pr_x_r_getInwardRetrunTransaction: database selection, parameter binding with DBNull for
    ''' missing inputs, execution, then output copy-back. Only the procedure name and the three
    ''' inputs differ.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnMemo ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_asondate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        
        Dim db As Database = Nothing
        ' Nothing or "" both select ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameter names for this procedure are @p_asOndate, @p_bankId, @p_branchId and a
        ' lowercase @debug, bound exactly as spelled.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getInwardReturnMemo")
        ' Only receives the procedure's RETURN code; the value passed in is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each of the three inputs is independent; for example, p_asondate set, p_bankid = 5 and
        ' p_branchid = Nothing sends the date, 5 and NULL.
        If p_asondate.HasValue Then
            db.AddParameter(dbCommand, "@p_asOndate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(dbCommand, "@p_asOndate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_bankid.HasValue Then
            db.AddParameter(dbCommand, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_bankid)
        Else
            db.AddParameter(dbCommand, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_branchid.HasValue Then
            db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
        Else
            db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Sent in as well as returned, capped at 4000 by the Size set on the next line, which must
        ' come before execution.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
    
            ' The transaction decides which connection runs the command and whether the Finally
            ' block may close it.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return code leaves return_value as the caller passed it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' A NULL @error leaves the caller's string untouched.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
    
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' A transaction's connection is never closed here; only a connection opened for a
            ' standalone call is closed, and only if it is still open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction; forwards to the nine-argument overload.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnRegister ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromdate As System.[Nullable](Of DateTime), _
        p_todate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        ' The argument order must match the full overload: transaction first, connection string
        ' name last.
        Return pr_x_r_getInwardReturnRegister(Nothing, return_value, p_fromdate, p_todate, p_bankid, p_branchid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnRegister ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromdate As System.[Nullable](Of DateTime), _
        p_todate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        Return pr_x_r_getInwardReturnRegister(Nothing, return_value, p_fromdate, p_todate, p_bankid, p_branchid, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Caller's transaction, default connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnRegister ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromdate As System.[Nullable](Of DateTime), _
        p_todate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        Return pr_x_r_getInwardReturnRegister(transaction, return_value, p_fromdate, p_todate, p_bankid, p_branchid, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Full overload for pr_x_r_getInwardReturnRegister. It has the same structure as the other
    ''' full overloads, with a date range, a bank and a branch as inputs.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getInwardReturnRegister ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromdate As System.[Nullable](Of DateTime), _
        p_todate As System.[Nullable](Of DateTime), _
        p_bankid As System.[Nullable](Of Integer), _
        p_branchid As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        
        Dim db As Database = Nothing
        ' Empty or Nothing falls back to the configured default name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The names @p_fromDate, @p_toDate, @p_bankId, @p_branchId and @debug must match the
        ' procedure's declarations as written.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getInwardReturnRegister")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The two dates are handled separately, so a half-open range can be sent; for example,
        ' p_fromdate set and p_todate = Nothing sends the start date and NULL for @p_toDate.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Bank and branch follow the same rule: a value is sent as is, and Nothing becomes NULL.
        If p_bankid.HasValue Then
            db.AddParameter(dbCommand, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_bankid)
        Else
            db.AddParameter(dbCommand, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_branchid.HasValue Then
            db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_branchid)
        Else
            db.AddParameter(dbCommand, "@p_branchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput with a 4000 size; the Size must be set before ExecuteDataSet or the output
        ' text has no buffer length.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
    
            ' With Nothing, the command runs on its own connection; otherwise it runs on the
            ' caller's transaction connection.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Return code and error text are copied back only when they are not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
    
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes a self-opened connection only, leaving a transaction's connection for the
            ' caller.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction. This procedure takes no business inputs, only error and
    ''' debug.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanChartOfAccount ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        ' Forwards Nothing for both the transaction and the connection string name.
        Return pr_x_r_getLoanChartOfAccount(Nothing, return_value, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanChartOfAccount ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        Return pr_x_r_getLoanChartOfAccount(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Runs in the caller's transaction with the default connection.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanChartOfAccount ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        Return pr_x_r_getLoanChartOfAccount(transaction, return_value, [error], debug, Nothing)
    End Function
    
    Public Overloads Shared Function pr_x_r_getLoanChartOfAccount ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        
        Dim db As Database = Nothing
        ' Nothing or "" selects ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getLoanChartOfAccount")
        ' Receives the RETURN code only; the passed return_value is not sent.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Error text goes both ways and is capped at 4000 on the next line.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        ' debug = Nothing is sent as SQL NULL rather than False.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
    
            ' The transaction choice also controls whether cleanup closes the connection.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' A NULL return code leaves return_value unchanged.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
    
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection that is not tied to a transaction gets closed.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction; forwards to the seven-argument overload.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanFromAccountNumber ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        Return pr_x_r_getLoanFromAccountNumber(Nothing, return_value, p_accountheadid, p_transactiondate, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection, no transaction.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanFromAccountNumber ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        Return pr_x_r_getLoanFromAccountNumber(Nothing, return_value, p_accountheadid, p_transactiondate, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Caller's transaction, default connection name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanFromAccountNumber ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        Return pr_x_r_getLoanFromAccountNumber(transaction, return_value, p_accountheadid, p_transactiondate, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Full overload for pr_x_r_getLoanFromAccountNumber. It binds an account head id and a
    ''' transaction date, with the same null-to-DBNull rule and the same output copy-back as the
    ''' other full overloads.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanFromAccountNumber ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        
        Dim db As Database = Nothing
        ' An empty or Nothing name uses the configured default.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameter names @p_accountHeadId and @p_transactionDate are bound exactly as spelled.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_x_r_getLoanFromAccountNumber")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_accountheadid = 7 sends 7, and Nothing sends SQL NULL; the date is handled the same
        ' way.
        If p_accountheadid.HasValue Then
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(dbCommand, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(dbCommand, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's error string goes in, and the procedure's text comes back, up to the 4000
        ' set next.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
    
            ' Transaction present: runs on its connection, and the caller ends the transaction.
            ' Absent: the call manages its own connection.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If
            ' Values are copied back only when non-null, after the DataSet has been filled.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(dbCommand, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If
    
            Return result
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open; a standalone connection is closed
            ' if it is still open.
            If transaction Is Nothing Then
                If dbCommand.Connection IsNot Nothing Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function
    
    ''' <summary>
    ''' Default connection, no transaction. Adds a from-account id ahead of the account head id and
    ''' date, forwarding Nothing for the transaction and the connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanToAccountNumber ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromaccountid As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        ' The argument order is transaction, return_value, p_fromaccountid, p_accountheadid,
        ' p_transactiondate, error, debug, connection string name; swapping the two Integer ids
        ' would still compile.
        Return pr_x_r_getLoanToAccountNumber(Nothing, return_value, p_fromaccountid, p_accountheadid, p_transactiondate, [error], debug, Nothing)
    End Function
    
    ''' <summary>
    ''' Named connection, no transaction; an empty name still ends up using the default connection
    ''' string.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanToAccountNumber ( _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromaccountid As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean), _
        connectionStringName As String _
    ) As DataSet
        Return pr_x_r_getLoanToAccountNumber(Nothing, return_value, p_fromaccountid, p_accountheadid, p_transactiondate, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Runs inside the caller's transaction with the default connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanToAccountNumber ( _
        transaction As DbTransaction, _
        ByRef return_value As System.[Nullable](Of Integer), _
        p_fromaccountid As System.[Nullable](Of Integer), _
        p_accountheadid As System.[Nullable](Of Integer), _
        p_transactiondate As System.[Nullable](Of DateTime), _
        ByRef [error] As String, _
        debug As System.[Nullable](Of Boolean) _
    ) As DataSet
        Return pr_x_r_getLoanToAccountNumber(transaction, return_value, p_fromaccountid, p_accountheadid, p_transactiondate, [error], debug, Nothing)
    End Function
    
End Class
