' Wraps a set of stored procedures that look up account details, ledgers, ids, numbers and
' accounts found by cheque or DD number. Each procedure gets a group of Shared overloads. The
' shorter overloads fill in Nothing for the transaction and/or connection string name and hand off
' to one full variant. The full variant picks a Database, builds the stored-procedure command and
' binds each argument, sending Nothing as DBNull. It then runs the command into a DataSet and
' copies return and output values back through the ByRef arguments. Each call creates its own
' Database and command and keeps nothing between calls.
Partial Public Class SqlStoredProcedureExecutor


    ''' <summary>
    ''' Full and only variant for pr_x_getAccountDetails. It binds one string, five nullable inputs
    ''' and two money InputOutput parameters, runs the procedure and returns all its result sets as
    ''' one DataSet. The two amounts come back through the ByRef arguments. Passing Nothing as
    ''' transaction runs the procedure outside any caller transaction.
    ''' </summary>
    Public Shared Function pr_x_getAccountDetails(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountnumberfordisplay As String, p_userid As Global.System.Nullable(Of Integer), p_excludetransactionid As Global.System.Nullable(Of Integer), p_hideaccountdetail As Global.System.Nullable(Of Boolean), p_hideaccountheaddetail As Global.System.Nullable(Of Boolean), p_hideaccountotherdetail As Global.System.Nullable(Of Boolean), ByRef p_out_overdueamount As Global.System.Nullable(Of Decimal), ByRef p_out_interestamount As Global.System.Nullable(Of Decimal), connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' An empty or Nothing name falls back to the configured default, so overloads that pass
        ' Nothing reach the same database as passing ConfigManager.ConnectionStringName
        ' explicitly. A non-empty name must match a configured connection string, or
        ' CreateDatabase fails before any command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are bound by name below, so each name must match a parameter the procedure
        ' declares.
        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_getAccountDetails")

        ' The ReturnValue slot receives the procedure's integer RETURN status. The caller's
        ' current return_value is only the starting value; it is replaced after execution unless
        ' the database reports DBNull.
        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' Each optional input follows the same pattern: Nothing, or a Nullable without a value, is
        ' sent as DBNull.Value so the procedure sees SQL NULL. Both branches add a parameter of
        ' the same name and type, so later code can index it by name either way.
        If p_accountnumberfordisplay IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountNumberForDisplay", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountnumberfordisplay)
        Else
            db.AddParameter(cmd, "@p_accountNumberForDisplay", System.Data.DbType.AnsiStringFixedLength, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The AddParameter overload used here has no size argument, so the size is set afterwards
        ' by name; it applies whether the value or DBNull was bound.
        cmd.Parameters("@p_accountNumberForDisplay").Size = 15
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_excludetransactionid.HasValue Then
            db.AddParameter(cmd, "@p_excludeTransactionId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_excludetransactionid)
        Else
            db.AddParameter(cmd, "@p_excludeTransactionId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The three hide flags are independent Boolean switches. A flag left without a value
        ' reaches the procedure as NULL rather than False, so the procedure's own NULL handling
        ' decides its effect.
        If p_hideaccountdetail.HasValue Then
            db.AddParameter(cmd, "@p_hideAccountDetail", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_hideaccountdetail)
        Else
            db.AddParameter(cmd, "@p_hideAccountDetail", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_hideaccountheaddetail.HasValue Then
            db.AddParameter(cmd, "@p_hideAccountHeadDetail", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_hideaccountheaddetail)
        Else
            db.AddParameter(cmd, "@p_hideAccountHeadDetail", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_hideaccountotherdetail.HasValue Then
            db.AddParameter(cmd, "@p_hideAccountOtherDetail", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_hideaccountotherdetail)
        Else
            db.AddParameter(cmd, "@p_hideAccountOtherDetail", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Both amounts are InputOutput, so whatever the caller holds in p_out_overdueamount and
        ' p_out_interestamount is sent in as the starting value. Unlike the inputs above, a
        ' Nothing here is not replaced by DBNull.Value before binding.
        db.AddParameter(cmd, "@p_out_overdueAmount", System.Data.DbType.Currency, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, p_out_overdueamount)
        db.AddParameter(cmd, "@p_out_interestAmount", System.Data.DbType.Currency, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, p_out_interestamount)

        Try
            Dim returnValue As System.Data.DataSet
            ' The timeout comes from configuration on every call, not from an argument, so one
            ' setting governs all of these procedures.
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            ' With a transaction, the command joins it on the transaction's connection; without
            ' one, its work is not tied to any caller transaction.
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                ' The transaction must belong to a connection to the same database this Database
                ' object was created for, since the command runs on that connection.
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has returned and the result sets
            ' have been loaded. A DBNull result leaves the caller's ByRef variable holding
            ' whatever it held before the call.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' Same rule for the money outputs: if the caller passed 12.50 and the procedure leaves
            ' the parameter NULL, p_out_overdueamount is still 12.50 afterwards.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_overdueAmount")) Then
                p_out_overdueamount = db.GetParameterValue(cmd, "@p_out_overdueAmount")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_out_interestAmount")) Then
                p_out_interestamount = db.GetParameterValue(cmd, "@p_out_interestAmount")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup runs on both success and failure, but it closes the connection only when no
            ' transaction was passed. With a transaction the connection belongs to the caller, who
            ' still has to commit or roll back on it. The Connection and State checks make this
            ' step do nothing when no connection is attached or it is already closed.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Shortest overload: it passes no transaction and Nothing as the connection string name, which
    ''' the full variant turns into the configured default database.
    ''' </summary>
    Public Shared Function pr_x_getAccountHeadLedger(ByRef return_value As Global.System.Nullable(Of Integer), p_accountheadid As Global.System.Nullable(Of Integer), p_fromdate As Global.System.Nullable(Of Date), p_todate As Global.System.Nullable(Of Date), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_getAccountHeadLedger(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Same call on a named connection string, still outside any transaction.
    ''' </summary>
    Public Shared Function pr_x_getAccountHeadLedger(ByRef return_value As Global.System.Nullable(Of Integer), p_accountheadid As Global.System.Nullable(Of Integer), p_fromdate As Global.System.Nullable(Of Date), p_todate As Global.System.Nullable(Of Date), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
        Return pr_x_getAccountHeadLedger(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default database; the full variant then leaves
    ''' the connection open for the caller.
    ''' </summary>
    Public Shared Function pr_x_getAccountHeadLedger(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountheadid As Global.System.Nullable(Of Integer), p_fromdate As Global.System.Nullable(Of Date), p_todate As Global.System.Nullable(Of Date), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_getAccountHeadLedger(transaction, return_value, p_accountheadid, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getAccountHeadLedger(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountheadid As Global.System.Nullable(Of Integer), p_fromdate As Global.System.Nullable(Of Date), p_todate As Global.System.Nullable(Of Date), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_getAccountHeadLedger")

        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Either end of the date range may be omitted. A missing bound is sent as NULL, and the
        ' procedure decides how an open range is treated.
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_fromDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate.HasValue Then
            db.AddParameter(cmd, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_toDate", System.Data.DbType.DateTime, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' @error is InputOutput: the caller's current text is sent in and the procedure can write
        ' a message back. A Nothing here is bound as-is rather than as DBNull.Value.
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        ' 4000 is the declared width of the text exchanged through @error. It is set after adding
        ' the parameter because the AddParameter overload used has no size argument.
        cmd.Parameters("@error").Size = 4000
        ' @debug is optional; without a value the procedure receives NULL, not False.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            Dim returnValue As System.Data.DataSet
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' @error is copied back only when the procedure returned a non-NULL value. For
            ' example, passing "old" when the procedure sets @error to NULL leaves "old" in the
            ' caller's variable.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            ' The DataSet is returned only after the Finally block below has run, so a connection
            ' this call opened is already closed by the time the caller gets the data.
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Same ownership rule as the other procedures: only a connection used by a call
            ' without a transaction is closed here.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Short forms of pr_x_getAccountId. Each fills in Nothing for the missing transaction and/or
    ''' connection string name and hands off to the six-argument variant below.
    ''' </summary>
    Public Shared Function pr_x_getAccountId(ByRef return_value As Global.System.Nullable(Of Integer), p_accountnumber As String, ByRef [error] As String, debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_getAccountId(Nothing, return_value, p_accountnumber, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getAccountId(ByRef return_value As Global.System.Nullable(Of Integer), p_accountnumber As String, ByRef [error] As String, debug As Global.System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
        Return pr_x_getAccountId(Nothing, return_value, p_accountnumber, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_getAccountId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountnumber As String, ByRef [error] As String, debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_getAccountId(transaction, return_value, p_accountnumber, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getAccountId(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountnumber As String, ByRef [error] As String, debug As Global.System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_getAccountId")

        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A Nothing account number is sent as NULL. An empty string is not Nothing, so it is sent
        ' as a value rather than as NULL.
        If p_accountnumber IsNot Nothing Then
            db.AddParameter(cmd, "@p_accountNumber", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(cmd, "@p_accountNumber", System.Data.DbType.AnsiString, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' The declared width of 15 matches @p_accountNumberForDisplay in pr_x_getAccountDetails,
        ' but this parameter is variable-length AnsiString rather than fixed-length.
        cmd.Parameters("@p_accountNumber").Size = 15
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            Dim returnValue As System.Data.DataSet
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                ' ExecuteDataSet loads every result set the procedure emits into one DataSet, so a
                ' procedure that selects nothing yields a DataSet with no tables.
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Short forms of pr_x_getAccountNumber. Each forwards Nothing for the transaction and/or
    ''' connection string name it omits.
    ''' </summary>
    Public Shared Function pr_x_getAccountNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_accountid As Global.System.Nullable(Of Integer), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_getAccountNumber(Nothing, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getAccountNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_accountid As Global.System.Nullable(Of Integer), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
        Return pr_x_getAccountNumber(Nothing, return_value, p_accountid, [error], debug, connectionStringName)
    End Function

    Public Shared Function pr_x_getAccountNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountid As Global.System.Nullable(Of Integer), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean)) As System.Data.DataSet
        Return pr_x_getAccountNumber(transaction, return_value, p_accountid, [error], debug, Nothing)
    End Function

    Public Shared Function pr_x_getAccountNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_accountid As Global.System.Nullable(Of Integer), ByRef [error] As String, debug As Global.System.Nullable(Of Boolean), connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_getAccountNumber")

        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        If p_accountid.HasValue Then
            db.AddParameter(cmd, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If
        ' Same @error contract as the other procedures: InputOutput, 4000 wide, and copied back
        ' only when non-NULL.
        db.AddParameter(cmd, "@error", System.Data.DbType.AnsiString, System.Data.ParameterDirection.InputOutput, "", System.Data.DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", System.Data.DbType.Boolean, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            Dim returnValue As System.Data.DataSet
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes the connection only when no transaction was passed; a transaction's
            ' connection stays open for its owner.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Short forms of pr_x_getAccountsByChequeNumber. Each supplies Nothing for what it omits and
    ''' hands off to the four-argument variant.
    ''' </summary>
    Public Shared Function pr_x_getAccountsByChequeNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_chequenumber As Global.System.Nullable(Of Integer)) As System.Data.DataSet
        Return pr_x_getAccountsByChequeNumber(Nothing, return_value, p_chequenumber, Nothing)
    End Function

    Public Shared Function pr_x_getAccountsByChequeNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_chequenumber As Global.System.Nullable(Of Integer), connectionStringName As String) As System.Data.DataSet
        Return pr_x_getAccountsByChequeNumber(Nothing, return_value, p_chequenumber, connectionStringName)
    End Function

    Public Shared Function pr_x_getAccountsByChequeNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_chequenumber As Global.System.Nullable(Of Integer)) As System.Data.DataSet
        Return pr_x_getAccountsByChequeNumber(transaction, return_value, p_chequenumber, Nothing)
    End Function

    ''' <summary>
    ''' Full variant with a single optional Int32 input and no output parameters, so only the return
    ''' status and the DataSet carry results back.
    ''' </summary>
    Public Shared Function pr_x_getAccountsByChequeNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_chequenumber As Global.System.Nullable(Of Integer), connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_getAccountsByChequeNumber")

        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A missing cheque number is sent as NULL, so the procedure receives NULL rather than 0.
        If p_chequenumber.HasValue Then
            db.AddParameter(cmd, "@p_chequeNumber", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_chequenumber)
        Else
            db.AddParameter(cmd, "@p_chequeNumber", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            Dim returnValue As System.Data.DataSet
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            ' With no output parameters, the return status is the only value copied back. When it
            ' is DBNull, the caller's return_value is left unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleanup applies only to calls made without a transaction, whether execution
            ' succeeded or threw.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Short forms of pr_x_getAccountsByDDNumber, built the same way as the cheque-number group:
    ''' Nothing fills each omitted transaction or connection string name.
    ''' </summary>
    Public Shared Function pr_x_getAccountsByDDNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_ddnumber As Global.System.Nullable(Of Integer)) As System.Data.DataSet
        Return pr_x_getAccountsByDDNumber(Nothing, return_value, p_ddnumber, Nothing)
    End Function

    Public Shared Function pr_x_getAccountsByDDNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_ddnumber As Global.System.Nullable(Of Integer), connectionStringName As String) As System.Data.DataSet
        Return pr_x_getAccountsByDDNumber(Nothing, return_value, p_ddnumber, connectionStringName)
    End Function

    Public Shared Function pr_x_getAccountsByDDNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_ddnumber As Global.System.Nullable(Of Integer)) As System.Data.DataSet
        Return pr_x_getAccountsByDDNumber(transaction, return_value, p_ddnumber, Nothing)
    End Function

    Public Shared Function pr_x_getAccountsByDDNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_ddnumber As Global.System.Nullable(Of Integer), connectionStringName As String) As System.Data.DataSet
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As System.Data.Common.DbCommand = db.GetStoredProcCommand("pr_x_getAccountsByDDNumber")

        db.AddParameter(cmd, "@RETURN_VALUE", System.Data.DbType.Int32, System.Data.ParameterDirection.ReturnValue, "", System.Data.DataRowVersion.Current, return_value)
        ' A missing DD number reaches the procedure as NULL, not as 0.
        If p_ddnumber.HasValue Then
            db.AddParameter(cmd, "@p_ddNumber", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, p_ddnumber)
        Else
            db.AddParameter(cmd, "@p_ddNumber", System.Data.DbType.Int32, System.Data.ParameterDirection.Input, "", System.Data.DataRowVersion.Current, DBNull.Value)
        End If

        Try
            Dim returnValue As System.Data.DataSet
            cmd.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            If transaction Is Nothing Then
                returnValue = db.ExecuteDataSet(cmd)
            Else
                returnValue = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call used without a transaction; with a transaction,
            ' the caller closes it after commit or rollback.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' This group is declared with Overloads, unlike the groups above, but the forwarding is the
    ''' same. Both p_name and p_accountnumber pass through unchanged, and Nothing fills the
    ''' transaction and connection string name.
    ''' </summary>
    Public Overloads Shared Function pr_x_getAccountsByNameOrAccountNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_name As String, p_accountnumber As String) As System.Data.DataSet
        Return pr_x_getAccountsByNameOrAccountNumber(Nothing, return_value, p_name, p_accountnumber, Nothing)
    End Function

    ''' <summary>
    ''' Named connection string, no transaction; both search strings are forwarded as given.
    ''' </summary>
    Public Overloads Shared Function pr_x_getAccountsByNameOrAccountNumber(ByRef return_value As Global.System.Nullable(Of Integer), p_name As String, p_accountnumber As String, connectionStringName As String) As System.Data.DataSet
        Return pr_x_getAccountsByNameOrAccountNumber(Nothing, return_value, p_name, p_accountnumber, connectionStringName)
    End Function

    ''' <summary>
    ''' Caller's transaction on the default database. The target variant receives Nothing as the
    ''' connection string name and therefore uses ConfigManager.ConnectionStringName.
    ''' </summary>
    Public Overloads Shared Function pr_x_getAccountsByNameOrAccountNumber(transaction As System.Data.Common.DbTransaction, ByRef return_value As Global.System.Nullable(Of Integer), p_name As String, p_accountnumber As String) As System.Data.DataSet
        Return pr_x_getAccountsByNameOrAccountNumber(transaction, return_value, p_name, p_accountnumber, Nothing)
    End Function

End Class
