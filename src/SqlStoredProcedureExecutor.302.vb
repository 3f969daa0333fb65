' Wraps stored procedures in shared methods that each build a command, bind its parameters, run it
' into a DataSet and copy the return code and the '@error' text back through ByRef arguments. For
' each procedure, shorter overloads fill in Nothing for the transaction, the connection string
' name or both, and forward to the full overload, which does all the work. A Nothing or empty
' connection string name falls back to ConfigManager.ConnectionStringName, and every command takes
' its timeout from ConfigManager.CommandTimeOut. Nullable arguments without a value reach the
' database as NULL. With a transaction, the command runs on it and the connection is left to its
' owner; without one, an open connection on the command is closed before the method returns.
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Runs pr_x_r_GetTBTemplateReport with a template id, a date range, an org element, two
    ''' display switches, a type and a counter id, and returns every result set it produces.
    ''' return_value and [error] are in-out: each is overwritten only when the procedure yields a
    ''' non-NULL value, so a caller that must tell "not set" from "set" should give them known
    ''' values before the call.
    ''' </summary>
    Public Shared Function pr_x_r_GetTBTemplateReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_userdefinedtemplateid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of DateTime), ByVal p_todate As System.Nullable(Of DateTime), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_displayallheads As System.Nullable(Of Boolean), ByVal p_showclosingzerobalance As System.Nullable(Of Boolean), ByVal p_tbtype As System.Nullable(Of Integer), ByVal p_extcounterid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        ' The Database object is created on every call rather than cached, so consecutive calls
        ' may target different connection strings.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing and "" are treated alike; for example, connectionStringName = "" resolves to
        ' ConfigManager.ConnectionStringName and is never passed to the factory as an empty name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' GetStoredProcCommand makes a stored-procedure command, so each parameter name added
        ' below must match a name the procedure itself declares.
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_GetTBTemplateReport")
        ' With the ReturnValue direction, ADO.NET does not send the incoming return_value; this
        ' slot only receives the procedure's RETURN code after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Each Nullable input follows the same pattern: a value is sent as is, and a missing value
        ' becomes DBNull.Value. The parameter is therefore always present, and
        ' p_userdefinedtemplateid = Nothing arrives as @p_UserDefinedTemplateId = NULL.
        If (p_userdefinedtemplateid.HasValue) Then
            db.AddParameter(cmd, "@p_UserDefinedTemplateId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_userdefinedtemplateid)
        Else
            db.AddParameter(cmd, "@p_UserDefinedTemplateId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The two dates are bound independently, so one end of the range can be NULL while the
        ' other carries a value; this method does not check that p_fromdate precedes p_todate.
        If (p_fromdate.HasValue) Then
            db.AddParameter(cmd, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_todate.HasValue) Then
            db.AddParameter(cmd, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_orgelementid.HasValue) Then
            db.AddParameter(cmd, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Boolean switches reach the procedure in three states: True, False, or NULL when the
        ' Nullable has no value.
        If (p_displayallheads.HasValue) Then
            db.AddParameter(cmd, "@p_DisplayAllHeads", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_displayallheads)
        Else
            db.AddParameter(cmd, "@p_DisplayAllHeads", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_showclosingzerobalance.HasValue) Then
            db.AddParameter(cmd, "@p_ShowClosingZeroBalance", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_showclosingzerobalance)
        Else
            db.AddParameter(cmd, "@p_ShowClosingZeroBalance", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @p_tbType is bound as a plain Int32; its allowed values are not checked here and are
        ' left to the procedure.
        If (p_tbtype.HasValue) Then
            db.AddParameter(cmd, "@p_tbType", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_tbtype)
        Else
            db.AddParameter(cmd, "@p_tbType", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_extcounterid.HasValue) Then
            db.AddParameter(cmd, "@p_extCounterId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_extcounterid)
        Else
            db.AddParameter(cmd, "@p_extCounterId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' @error is InputOutput, so the caller's current [error] string is sent in and the
        ' procedure's text can come back in the same parameter.
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' This AddParameter overload takes no size, so the size is set afterwards; SqlClient
        ' requires a size for variable-length output parameters, and 4000 caps the length of the
        ' message the caller can receive.
        cmd.Parameters("@error").Size = 4000
        ' Debug uses the same Nullable-to-NULL mapping as the report inputs, so an unset debug
        ' sends NULL instead of False.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The timeout and the execution sit inside Try so that the Finally below runs whether the
        ' procedure succeeds or throws.
        Try
            ' DbCommand.CommandTimeout is in seconds, and the same configured value applies to
            ' every procedure in this class.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            ' Without a transaction, the Database object supplies and manages the connection; with
            ' one, the command joins the caller's transaction and uses its connection.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has returned, because they are
            ' filled in once the result sets have been consumed. A DBNull leaves the caller's
            ' return_value as it was instead of clearing it to Nothing.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                ' The boxed Int32 from the parameter converts directly to Nullable(Of Integer),
                ' which the ByRef argument then carries back to the caller.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' Example: a caller passes [error] = "" and the procedure leaves @error NULL; the test
            ' fails, so [error] is still "" when the method returns.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            ' The DataSet is returned only after both output values have been copied; the Finally
            ' block still runs before the caller sees the result.
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when this method owns it; closing a connection that
            ' carries the caller's transaction would break the caller's later commands and its
            ' commit or rollback.
            If transaction Is Nothing Then
                ' The nested checks turn this into a no-op when no connection is attached to the
                ' command or when it is already closed.
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Shortest form: no transaction and the default connection string name. Because return_value
    ''' and [error] are ByRef all the way down the chain, the values set by the full overload reach
    ''' this caller.
    ''' </summary>
    Public Shared Function pr_x_r_GetTDSCategoryReport(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetTDSCategoryReport(Nothing, return_value, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' No transaction, with a named connection string; Nothing or "" for connectionStringName still
    ''' ends up on the default name.
    ''' </summary>
    Public Shared Function pr_x_r_GetTDSCategoryReport(ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetTDSCategoryReport(Nothing, return_value, [error], debug, connectionStringName)
        Return toReturn

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction. The Database object is still created from the default
    ''' connection string name, while execution uses the transaction passed in.
    ''' </summary>
    Public Shared Function pr_x_r_GetTDSCategoryReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetTDSCategoryReport(transaction, return_value, [error], debug, Nothing)
        Return toReturn

    End Function

    Public Shared Function pr_x_r_GetTDSCategoryReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' The connection choice follows the same rule as the other methods: an empty or Nothing
        ' name means ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_GetTDSCategoryReport")
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' The caller's [error] value is sent in and may be replaced; it is the only in-out
        ' parameter on this command besides the return code.
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' Without this size, the output text could not be returned; messages longer than 4000
        ' characters come back cut to that length.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            ' The two ExecuteDataSet calls differ only in whether the command is enlisted in the
            ' caller's transaction.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Each output is copied back only when it is not DBNull, so the ByRef arguments keep
            ' their incoming values in the NULL case.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' Connection cleanup is skipped under a transaction, since that connection must stay
            ' open until the transaction's owner finishes with it.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default connection, no transaction; p_asondate is passed through unchanged, and Nothing
    ''' becomes NULL in the full overload.
    ''' </summary>
    Public Shared Function pr_x_r_GetTop10Depositors(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetTop10Depositors(Nothing, return_value, p_asondate, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Named connection string, no transaction; the other arguments are forwarded in the same
    ''' order.
    ''' </summary>
    Public Shared Function pr_x_r_GetTop10Depositors(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetTop10Depositors(Nothing, return_value, p_asondate, [error], debug, connectionStringName)
        Return toReturn

    End Function

    ''' <summary>
    ''' Joins the caller's transaction and resolves the Database object from the default connection
    ''' string name.
    ''' </summary>
    Public Shared Function pr_x_r_GetTop10Depositors(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetTop10Depositors(transaction, return_value, p_asondate, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_GetTop10Depositors: a single date input plus the shared return,
    ''' error and debug parameters, with the result sets returned as one DataSet.
    ''' </summary>
    Public Shared Function pr_x_r_GetTop10Depositors(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_GetTop10Depositors")
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Example: p_asondate = Nothing sends @p_AsOnDate = NULL; how the procedure treats a NULL
        ' date is decided in the procedure, not here.
        If (p_asondate.HasValue) Then
            db.AddParameter(cmd, "@p_AsOnDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_asondate)
        Else
            db.AddParameter(cmd, "@p_AsOnDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The same 4000-character limit on the returned @error text applies here as in the other
        ' procedures.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return code is read back only after the DataSet has been filled, because an
            ' output value is not available while results are still pending.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' This block only closes a connection the method opened for itself; a caller-supplied
            ' transaction keeps its connection open.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default connection, no transaction. The arguments here are ordered date first, then account
    ''' head, which is the reverse of the DetailDayBook methods below.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestBalancing(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestBalancing(Nothing, return_value, p_date, p_accountheadid, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Named connection string, no transaction; a Nothing or "" name still goes to the default.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestBalancing(ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestBalancing(Nothing, return_value, p_date, p_accountheadid, [error], debug, connectionStringName)
        Return toReturn

    End Function

    ''' <summary>
    ''' Runs on the caller's transaction, with the Database object created from the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestBalancing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestBalancing(transaction, return_value, p_date, p_accountheadid, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_GetUnAppliedInterestBalancing. Each of its two inputs can be NULL
    ''' on its own, so callers can leave out the date, the account head or both.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestBalancing(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_date As System.Nullable(Of DateTime), ByVal p_accountheadid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_GetUnAppliedInterestBalancing")
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If (p_date.HasValue) Then
            db.AddParameter(cmd, "@p_Date", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_date)
        Else
            db.AddParameter(cmd, "@p_Date", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' p_accountheadid is bound as Int32; Nothing sends NULL instead of 0.
        If (p_accountheadid.HasValue) Then
            db.AddParameter(cmd, "@p_AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            ' The execution branch has the same semantics as in the other methods: no transaction
            ' means the Database object handles the connection.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' The Finally block also runs when ExecuteDataSet throws, so a connection opened for a
            ' failed call is closed as well.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Default connection, no transaction. The arguments are ordered account head first, then date,
    ''' which differs from the Balancing methods above.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestDetailDayBook(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestDetailDayBook(Nothing, return_value, p_accountheadid, p_fordate, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Named connection string, no transaction; the arguments are forwarded unchanged to the full
    ''' overload.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestDetailDayBook(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestDetailDayBook(Nothing, return_value, p_accountheadid, p_fordate, [error], debug, connectionStringName)
        Return toReturn

    End Function

    ''' <summary>
    ''' Runs on the caller's transaction and resolves the Database object from the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestDetailDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestDetailDayBook(transaction, return_value, p_accountheadid, p_fordate, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Full overload for pr_x_r_GetUnAppliedInterestDetailDayBook: one account head and one date,
    ''' both nullable, plus the shared return, error and debug parameters.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestDetailDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_GetUnAppliedInterestDetailDayBook")
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' The account head id is sent as Int32, or NULL when absent; no range check is applied
        ' before the call.
        If (p_accountheadid.HasValue) Then
            db.AddParameter(cmd, "@p_AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The date parameter here is spelt '@p_forDate', so its name must match this procedure's
        ' declaration, not the '@p_Date' used by the Balancing procedure.
        If (p_fordate.HasValue) Then
            db.AddParameter(cmd, "@p_forDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fordate)
        Else
            db.AddParameter(cmd, "@p_forDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            ' This procedure's debug parameter is spelt '@debug' in lower case, unlike the
            ' '@Debug' bound for the procedures above; keep each spelling as it is when editing.
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A NULL return code leaves the caller's return_value unchanged, just as in the other
            ' methods.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' Only a connection this method owns is closed; under a transaction, it stays open for
            ' the caller.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function


    ''' <summary>
    ''' Runs pr_x_r_GetUnAppliedInterestSummaryDayBook for a list of account heads and a date.
    ''' p_accountheadids is passed on as it is, and a Nothing value is sent as NULL.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestSummaryDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadids As String, ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        ' The connection string rule matches the other methods: an empty or Nothing name uses
        ' ConfigManager.ConnectionStringName.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_r_GetUnAppliedInterestSummaryDayBook")
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' This input is a String, so the test is IsNot Nothing rather than HasValue. An empty
        ' string "" is not Nothing and is sent as an empty AnsiString; only Nothing becomes NULL.
        If (p_accountheadids IsNot Nothing) Then
            ' AnsiString with no size set lets the provider size the parameter from the value; the
            ' contents of the string are not parsed or validated here.
            db.AddParameter(cmd, "@p_accountHeadIds", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadids)
        Else
            db.AddParameter(cmd, "@p_accountHeadIds", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        If (p_fordate.HasValue) Then
            db.AddParameter(cmd, "@p_forDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fordate)
        Else
            db.AddParameter(cmd, "@p_forDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' The returned @error text is limited to 4000 characters, as with every other procedure in
        ' this class.
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            ' As with DetailDayBook, the debug parameter name is '@debug' in lower case.
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim result As System.Data.DataSet
            ' The command runs on the caller's transaction when one is given, and on a connection
            ' from the Database object otherwise.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(cmd)
            Else
                result = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Both outputs are read only after execution and are copied back only when they are
            ' not DBNull.
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If (Not (Information.IsDBNull(db.GetParameterValue(cmd, "@error")))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return result
        Catch e As Exception
            Throw e
        Finally
            ' When a transaction is supplied, the caller remains responsible for its connection,
            ' so nothing is closed here.
            If transaction Is Nothing Then
                If Not cmd.Connection Is Nothing Then
                    If cmd.Connection.State = ConnectionState.Open Then
                        cmd.Connection.Close()
                    End If
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default connection, no transaction. This overload is declared after the full one, which VB
    ''' allows; it forwards p_accountheadids unchanged, so "" and Nothing still differ downstream.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestSummaryDayBook(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadids As String, ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestSummaryDayBook(Nothing, return_value, p_accountheadids, p_fordate, [error], debug, Nothing)
        Return toReturn

    End Function

    ''' <summary>
    ''' Named connection string, no transaction; all arguments are forwarded in order to the full
    ''' overload above.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestSummaryDayBook(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadids As String, ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestSummaryDayBook(Nothing, return_value, p_accountheadids, p_fordate, [error], debug, connectionStringName)
        Return toReturn

    End Function

    ''' <summary>
    ''' Runs on the caller's transaction with the default connection string name. The ByRef
    ''' return_value and [error] carry the full overload's results back to this caller.
    ''' </summary>
    Public Shared Function pr_x_r_GetUnAppliedInterestSummaryDayBook(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadids As String, ByVal p_fordate As System.Nullable(Of DateTime), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As System.Data.DataSet

        Dim toReturn As System.Data.DataSet = pr_x_r_GetUnAppliedInterestSummaryDayBook(transaction, return_value, p_accountheadids, p_fordate, [error], debug, Nothing)
        Return toReturn

    End Function

End Class
