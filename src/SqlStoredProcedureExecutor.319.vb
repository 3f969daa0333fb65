' Runs a set of stored procedures and returns their result sets as a DataSet, one shared function
' per procedure. The overloads that take fewer arguments pass Nothing for the transaction, the
' connection-string name, or both, and forward to the overload that takes both. That full overload
' picks a database, turns each Nullable argument into a value or DBNull, and adds the standard
' @RETURN_VALUE, @error and @debug parameters. It then runs the command, inside the caller's
' transaction if one is given. Finally it copies the return value and @error back through the
' ByRef arguments, and it closes the connection only when there was no transaction.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full worker for pr_x_r_getLoanToAccountNumber, with no shorter overloads in this class. A
    ''' Nothing transaction runs on a connection of the method's own; a Nothing or empty
    ''' connectionStringName uses the configured default. On success return_value and [error] may be
    ''' overwritten, and on an exception they are left as the caller passed them.
    ''' </summary>
    Public Overloads Shared Function pr_x_r_getLoanToAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_fromaccountid As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_transactiondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" alike, so both fall back to
        ' ConfigManager.ConnectionStringName, and only a non-empty name picks a different
        ' database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand marks the command as a stored-procedure call, so only the procedure
        ' name is sent, and the arguments travel as the named parameters added below.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getLoanToAccountNumber")

        '------------------------------
        ' Add Parameter RETURN_VALUE
        '------------------------------
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))

        '------------------------------
        ' Add Parameter p_fromAccountId
        '------------------------------
        If p_fromaccountid.HasValue Then
            ' Boxing a Nullable that has a value yields the plain boxed Integer. For example, 42
            ' is sent as an Int32 parameter with value 42.
            db.AddParameter(cmd, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_fromaccountid, Object))
        Else
            ' A missing argument is sent explicitly as DBNull, so the procedure receives SQL NULL
            ' for it and not its own declared default.
            db.AddParameter(cmd, "@p_fromAccountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_accountHeadId
        '------------------------------
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_accountheadid, Object))
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_transactionDate
        '------------------------------
        If p_transactiondate.HasValue Then
            ' DbType.DateTime is used for the date argument, so any time-of-day part of the Date
            ' is sent along with it.
            db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_transactiondate, Object))
        Else
            db.AddParameter(cmd, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter error
        '------------------------------
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, CType([error], Object))
        ' Output string parameters need a nonzero Size before execution. This limits the text read
        ' back into @error to 4000 characters.
        cmd.Parameters("@error").Size = 4000

        '------------------------------
        ' Add Parameter debug
        '------------------------------
        If debug.HasValue Then
            ' A missing debug flag is sent as NULL and not as False, so how it is read is left to
            ' the procedure.
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Object))
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' Set before executing because the timeout is read when the command runs. The value is
            ' in seconds, and a command that runs longer raises an exception here.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim l_DataSet As DataSet

            ' With no transaction the block opens and releases its own connection. Otherwise the
            ' command is enlisted on the transaction's connection, so it sees that transaction's
            ' uncommitted work.
            If transaction Is Nothing Then
                l_DataSet = db.ExecuteDataSet(cmd)
            Else
                l_DataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are only available once the command has finished. If the
            ' procedure left one NULL, the ByRef argument keeps whatever the caller passed in, for
            ' example an earlier 5 stays 5.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' The @error text is copied back only when not NULL, so a caller that set [error] to
            ' "" before the call still sees "" when the procedure reports nothing.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            ' The DataSet holds one DataTable per result set the procedure returned, in the order
            ' they were produced.
            Return l_DataSet
        Catch e As Exception
            Throw e
        Finally
            ' Runs on success and on failure. The connection is closed only when this method owned
            ' it, and the Nothing check covers a command that never got a connection, for example
            ' when execution failed early.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form: runs pr_x_r_getLotAndCreditDate on the default database without a
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getLotAndCreditDate(ByRef return_value As System.Nullable(Of Integer), ByVal p_lotcreationdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getLotAndCreditDate(Nothing, return_value, p_lotcreationdate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Uses a named connection string. Passing Nothing or "" for the name behaves like the shortest
    ''' form.
    ''' </summary>
    Public Shared Function pr_x_r_getLotAndCreditDate(ByRef return_value As System.Nullable(Of Integer), ByVal p_lotcreationdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getLotAndCreditDate(Nothing, return_value, p_lotcreationdate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs within the caller's transaction on the default database. The caller keeps ownership of
    ''' that transaction and its connection and must commit or roll back.
    ''' </summary>
    Public Shared Function pr_x_r_getLotAndCreditDate(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_lotcreationdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getLotAndCreditDate(transaction, return_value, p_lotcreationdate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_getLotAndCreditDate. Its single input is the lot creation date, and
    ''' it follows the same steps as the other workers.
    ''' </summary>
    Public Shared Function pr_x_r_getLotAndCreditDate(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_lotcreationdate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' Same fallback rule: an empty or missing name selects ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getLotAndCreditDate")

        '------------------------------
        ' Add Parameter RETURN_VALUE
        '------------------------------
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))

        '------------------------------
        ' Add Parameter p_LotCreationdate
        '------------------------------
        If p_lotcreationdate.HasValue Then
            ' The parameter name's casing follows the procedure's declaration. A Date with a value
            ' is boxed and sent as DateTime.
            db.AddParameter(cmd, "@p_LotCreationdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_lotcreationdate, Object))
        Else
            db.AddParameter(cmd, "@p_LotCreationdate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter error
        '------------------------------
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, CType([error], Object))
        ' Gives the InputOutput @error parameter room for up to 4000 characters of returned text.
        cmd.Parameters("@error").Size = 4000

        '------------------------------
        ' Add Parameter debug
        '------------------------------
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Object))
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim l_DataSet As DataSet

            ' The caller's transaction decides the connection. Without one, the database object
            ' manages its own.
            If transaction Is Nothing Then
                l_DataSet = db.ExecuteDataSet(cmd)
            Else
                l_DataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A NULL return value leaves the caller's return_value unchanged, so callers should
            ' set it before the call if they need to detect that case.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return l_DataSet
        Catch e As Exception
            Throw e
        Finally
            ' The connection is left open when a transaction was given, since closing it would end
            ' the caller's transaction.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_x_r_getMasterClassificationOfLoanAndAdvances with no transaction on the default
    ''' database.
    ''' </summary>
    Public Shared Function pr_x_r_getMasterClassificationOfLoanAndAdvances(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getMasterClassificationOfLoanAndAdvances(Nothing, return_value, p_asondate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same procedure against a named connection, or the default when the name is empty.
    ''' </summary>
    Public Shared Function pr_x_r_getMasterClassificationOfLoanAndAdvances(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getMasterClassificationOfLoanAndAdvances(Nothing, return_value, p_asondate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Same procedure inside the caller's transaction on the default database.
    ''' </summary>
    Public Shared Function pr_x_r_getMasterClassificationOfLoanAndAdvances(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getMasterClassificationOfLoanAndAdvances(transaction, return_value, p_asondate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_getMasterClassificationOfLoanAndAdvances. It takes one as-on date,
    ''' and a Nothing date is sent as NULL.
    ''' </summary>
    Public Shared Function pr_x_r_getMasterClassificationOfLoanAndAdvances(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters are added by name to this command after it is created, and the procedure name
        ' must match the database object exactly.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getMasterClassificationOfLoanAndAdvances")

        '------------------------------
        ' Add Parameter RETURN_VALUE
        '------------------------------
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))

        '------------------------------
        ' Add Parameter p_asOnDate
        '------------------------------
        If p_asondate.HasValue Then
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_asondate, Object))
        Else
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter error
        '------------------------------
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, CType([error], Object))
        ' Without this Size, reading the @error output would fail at execution.
        cmd.Parameters("@error").Size = 4000

        '------------------------------
        ' Add Parameter debug
        '------------------------------
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Object))
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim l_DataSet As DataSet

            ' Branching on the transaction keeps the command on the same connection as the
            ' caller's other work whenever a transaction is supplied.
            If transaction Is Nothing Then
                l_DataSet = db.ExecuteDataSet(cmd)
            Else
                l_DataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' @error is InputOutput, so the text the caller passed goes in and the procedure's
            ' text, if any, comes back out.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return l_DataSet
        Catch e As Exception
            Throw e
        Finally
            ' This method only cleans up its own connection, never one that belongs to a
            ' transaction.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_x_r_getMaturityPatternsDepositLoanAdv with default database and no transaction. It
    ''' forwards its three inputs unchanged.
    ''' </summary>
    Public Shared Function pr_x_r_getMaturityPatternsDepositLoanAdv(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_denominator As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getMaturityPatternsDepositLoanAdv(Nothing, return_value, p_asondate, p_orgelementid, p_denominator, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Adds a connection-string name, which is ignored in favour of the default when Nothing or
    ''' empty.
    ''' </summary>
    Public Shared Function pr_x_r_getMaturityPatternsDepositLoanAdv(ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_denominator As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getMaturityPatternsDepositLoanAdv(Nothing, return_value, p_asondate, p_orgelementid, p_denominator, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Adds a transaction and uses the default database, so Nothing is passed for the name.
    ''' </summary>
    Public Shared Function pr_x_r_getMaturityPatternsDepositLoanAdv(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_denominator As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getMaturityPatternsDepositLoanAdv(transaction, return_value, p_asondate, p_orgelementid, p_denominator, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_getMaturityPatternsDepositLoanAdv. The date, org element and
    ''' denominator are each sent as NULL when the Nullable is empty.
    ''' </summary>
    Public Shared Function pr_x_r_getMaturityPatternsDepositLoanAdv(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_asondate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_denominator As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getMaturityPatternsDepositLoanAdv")

        '------------------------------
        ' Add Parameter RETURN_VALUE
        '------------------------------
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))

        '------------------------------
        ' Add Parameter p_asOnDate
        '------------------------------
        If p_asondate.HasValue Then
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_asondate, Object))
        Else
            db.AddParameter(cmd, "@p_asOnDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_orgElementId
        '------------------------------
        If p_orgelementid.HasValue Then
            ' An empty p_orgelementid is sent as NULL, not as 0, so the procedure can tell "not
            ' given" apart from an id of 0.
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_orgelementid, Object))
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_denominator
        '------------------------------
        If p_denominator.HasValue Then
            ' p_denominator is passed through unchanged. For example, 1000 is sent as the Int32
            ' value 1000, and any scaling is done by the procedure.
            db.AddParameter(cmd, "@p_denominator", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_denominator, Object))
        Else
            db.AddParameter(cmd, "@p_denominator", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter error
        '------------------------------
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, CType([error], Object))
        ' Same 4000-character output capacity for @error as in the other workers.
        cmd.Parameters("@error").Size = 4000

        '------------------------------
        ' Add Parameter debug
        '------------------------------
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Object))
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The configured timeout applies to this call whether or not it runs in a transaction.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim l_DataSet As DataSet

            If transaction Is Nothing Then
                l_DataSet = db.ExecuteDataSet(cmd)
            Else
                l_DataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' @RETURN_VALUE is read after the call. When it is not NULL it is converted to
            ' Nullable(Of Integer) and replaces the caller's value.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return l_DataSet
        Catch e As Exception
            Throw e
        Finally
            ' On success or failure, closes only a connection this method opened itself.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_x_r_getNPARecovery on the default database without a transaction, forwarding the
    ''' four inputs in order.
    ''' </summary>
    Public Shared Function pr_x_r_getNPARecovery(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getNPARecovery(Nothing, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same procedure with an optional connection-string name.
    ''' </summary>
    Public Shared Function pr_x_r_getNPARecovery(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getNPARecovery(Nothing, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, p_orgelementid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Same procedure within the caller's transaction.
    ''' </summary>
    Public Shared Function pr_x_r_getNPARecovery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getNPARecovery(transaction, return_value, p_accountheadid, p_npaclassmasterid, p_npadate, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full worker for pr_x_r_getNPARecovery. It sends account head, NPA class master id, NPA date
    ''' and org element, each as NULL when empty.
    ''' </summary>
    Public Shared Function pr_x_r_getNPARecovery(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_npaclassmasterid As System.Nullable(Of Integer), ByVal p_npadate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_x_r_getNPARecovery")

        '------------------------------
        ' Add Parameter RETURN_VALUE
        '------------------------------
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, CType(return_value, Object))

        '------------------------------
        ' Add Parameter p_accountHeadId
        '------------------------------
        If p_accountheadid.HasValue Then
            ' Each id is sent as Int32 when present. The parameter order here has no effect on
            ' binding because each parameter carries its own name.
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_accountheadid, Object))
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_NPAClassMasterId
        '------------------------------
        If p_npaclassmasterid.HasValue Then
            db.AddParameter(cmd, "@p_NPAClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_npaclassmasterid, Object))
        Else
            db.AddParameter(cmd, "@p_NPAClassMasterId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_NPADate
        '------------------------------
        If p_npadate.HasValue Then
            ' An empty p_npadate becomes NULL, while a value is sent as DateTime including its
            ' time part.
            db.AddParameter(cmd, "@p_NPADate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_npadate, Object))
        Else
            db.AddParameter(cmd, "@p_NPADate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter p_orgElementId
        '------------------------------
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, CType(p_orgelementid, Object))
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        '------------------------------
        ' Add Parameter error
        '------------------------------
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, CType([error], Object))
        ' Output text from the procedure longer than this Size will not come back in full.
        cmd.Parameters("@error").Size = 4000

        '------------------------------
        ' Add Parameter debug
        '------------------------------
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, CType(debug, Object))
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim l_DataSet As DataSet

            ' Without a transaction the call runs on its own connection, so it does not see
            ' uncommitted changes from other open transactions on other connections.
            If transaction Is Nothing Then
                l_DataSet = db.ExecuteDataSet(cmd)
            Else
                l_DataSet = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If

            ' [error] is overwritten only when the procedure returned non-NULL text.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If

            Return l_DataSet
        Catch e As Exception
            Throw e
        Finally
            ' The connection is closed only when no transaction was supplied, the command has a
            ' connection, and that connection is still open.
            If transaction Is Nothing AndAlso Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_x_r_getOrgElement for one org element id on the default database with no
    ''' transaction. It forwards Nothing for both the transaction and the name.
    ''' </summary>
    Public Shared Function pr_x_r_getOrgElement(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getOrgElement(Nothing, return_value, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same lookup with a connection-string name, falling back to the default when it is Nothing or
    ''' empty.
    ''' </summary>
    Public Shared Function pr_x_r_getOrgElement(ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return pr_x_r_getOrgElement(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Same lookup inside the caller's transaction, passing Nothing for the connection-string name
    ''' so the default database is used.
    ''' </summary>
    Public Shared Function pr_x_r_getOrgElement(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_orgelementid As System.Nullable(Of Integer), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Return pr_x_r_getOrgElement(transaction, return_value, p_orgelementid, [error], debug, Nothing)

    End Function

End Class
