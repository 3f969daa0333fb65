Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_c_CCIntProductCalculationWithLimit"

    ''' <summary>
    ''' Overloaded.Executes pr_c_CCIntProductCalculationWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_CCIntProductCalculationWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_sdate">An System.Nullable(Of DateTime) value holding the p_sDate to be passed to the Database.</param>
    ''' <param name="p_edate">An System.Nullable(Of DateTime) value holding the p_eDate to be passed to the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_accountHeadId to be passed to the Database.</param>
    ''' <param name="p_accountid">An System.Nullable(Of Integer) value holding the p_accountId to be passed to the Database.</param>
    ''' <param name="p_calculateunpostedinterest">An System.Nullable(Of Boolean) value holding the p_CalculateUnpostedInterest to be passed to the Database.</param>
    ''' <param name="p_interestflag">An System.Nullable(Of Boolean) value holding the p_interestFlag to be passed to the Database.</param>
    ''' <param name="p_userid">An System.Nullable(Of Integer) value holding the p_userId to be passed to the Database.</param>
    ''' <param name="p_ReceivablePrinciple">An System.Nullable(Of Integer) value holding the p_ReceivablePrinciple to be passed to the Database.</param>
    ''' <param name="p_out_interestrate">An System.Nullable(Of Decimal) value holding the p_Out_InterestRate to be passed to the Database.</param>
    ''' <param name="p_out_interestamount">An System.Nullable(Of Decimal) value holding the p_Out_InterestAmount to be passed to the Database.</param>
    ''' <param name="p_out_penalinterestamount">An System.Nullable(Of Decimal) value holding the p_Out_PenalInterestAmount to be passed to the Database.</param>
    ''' <param name="p_out_totalinterestamount">An System.Nullable(Of Decimal) value holding the p_Out_TotalInterestAmount to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <remarks>Can be used to execute a stored procedure under a given transaction if the client is supporting distributed / local transaction.</remarks>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CCIntProductCalculationWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_sdate As System.Nullable(Of Date), ByVal p_edate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal p_interestflag As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_ReceivablePrinciple As System.Nullable(Of Integer), ByRef p_out_interestrate As System.Nullable(Of Decimal), ByRef p_out_interestamount As System.Nullable(Of Decimal), ByRef p_out_penalinterestamount As System.Nullable(Of Decimal), ByRef p_out_totalinterestamount As System.Nullable(Of Decimal), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Passes Nothing as the connection string name, so the database comes from
        ' ConfigManager.ConnectionStringName. The transaction must therefore belong to a
        ' connection opened against that same default database.
        Return SqlStoredProcedureExecutor.pr_c_CCIntProductCalculationWithLimit(transaction, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, p_calculateunpostedinterest, p_interestflag, p_userid, p_ReceivablePrinciple, p_out_interestrate, p_out_interestamount, p_out_penalinterestamount, p_out_totalinterestamount, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_CCIntProductCalculationWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_CCIntProductCalculationWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_sdate">An System.Nullable(Of DateTime) value holding the p_sDate to be passed to the Database.</param>
    ''' <param name="p_edate">An System.Nullable(Of DateTime) value holding the p_eDate to be passed to the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_accountHeadId to be passed to the Database.</param>
    ''' <param name="p_accountid">An System.Nullable(Of Integer) value holding the p_accountId to be passed to the Database.</param>
    ''' <param name="p_calculateunpostedinterest">An System.Nullable(Of Boolean) value holding the p_CalculateUnpostedInterest to be passed to the Database.</param>
    ''' <param name="p_interestflag">An System.Nullable(Of Boolean) value holding the p_interestFlag to be passed to the Database.</param>
    ''' <param name="p_userid">An System.Nullable(Of Integer) value holding the p_userId to be passed to the Database.</param>
    ''' <param name="p_ReceivablePrinciple">An System.Nullable(Of Integer) value holding the p_ReceivablePrinciple to be passed to the Database.</param>
    ''' <param name="p_out_interestrate">An System.Nullable(Of Decimal) value holding the p_Out_InterestRate to be passed to the Database.</param>
    ''' <param name="p_out_interestamount">An System.Nullable(Of Decimal) value holding the p_Out_InterestAmount to be passed to the Database.</param>
    ''' <param name="p_out_penalinterestamount">An System.Nullable(Of Decimal) value holding the p_Out_PenalInterestAmount to be passed to the Database.</param>
    ''' <param name="p_out_totalinterestamount">An System.Nullable(Of Decimal) value holding the p_Out_TotalInterestAmount to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <param name="connectionStringName">A string holding the connection string name.</param>
    ''' <remarks>Can be used to execute a stored procedure under a given transaction if the client is supporting distributed / local transaction.</remarks>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CCIntProductCalculationWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_sdate As System.Nullable(Of Date), ByVal p_edate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal p_interestflag As System.Nullable(Of Boolean), ByVal p_userid As System.Nullable(Of Integer), ByVal p_ReceivablePrinciple As System.Nullable(Of Integer), ByRef p_out_interestrate As System.Nullable(Of Decimal), ByRef p_out_interestamount As System.Nullable(Of Decimal), ByRef p_out_penalinterestamount As System.Nullable(Of Decimal), ByRef p_out_totalinterestamount As System.Nullable(Of Decimal), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean), ByVal connectionStringName As System.String) As System.Data.DataSet
        ' A Database object is created on every call. This code does not cache it, so a
        ' changed configuration is picked up on the next call.
        Dim db As Database
        ' A Nothing or empty name falls back to the configured default. Any other name must
        ' exist in the connection string configuration, or CreateDatabase throws before any
        ' command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The text is used as a stored procedure name, not as SQL. Parameter names added below
        ' must match the procedure's own parameter names.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_c_CCIntProductCalculationWithLimit")
        ' For a ReturnValue parameter the value passed here is never sent. The server sets it
        ' when the procedure returns, and it is read back after execution.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' An unset Nullable is sent as DBNull, so the procedure receives an explicit SQL NULL.
        ' A parameter whose value is left as Nothing is treated by ADO.NET as not supplied.
        ' Every optional input below follows the same rule.
        If p_sdate.HasValue Then
            db.AddParameter(cmd, "@p_sDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_sdate)
        Else
            db.AddParameter(cmd, "@p_sDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_edate.HasValue Then
            db.AddParameter(cmd, "@p_eDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_edate)
        Else
            db.AddParameter(cmd, "@p_eDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_accountid.HasValue Then
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(cmd, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_calculateunpostedinterest.HasValue Then
            db.AddParameter(cmd, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_calculateunpostedinterest)
        Else
            db.AddParameter(cmd, "@p_CalculateUnpostedInterest", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_interestflag.HasValue Then
            db.AddParameter(cmd, "@p_interestFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_interestflag)
        Else
            db.AddParameter(cmd, "@p_interestFlag", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_userid.HasValue Then
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        Else
            db.AddParameter(cmd, "@p_userId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_ReceivablePrinciple.HasValue Then
            db.AddParameter(cmd, "@p_ReceivablePrinciple", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_ReceivablePrinciple)
        Else
            db.AddParameter(cmd, "@p_ReceivablePrinciple", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Every output parameter is declared InputOutput, so the caller's incoming value is
        ' sent in as well. A caller who wants the procedure to start from NULL must pass an
        ' empty Nullable.
        db.AddParameter(cmd, "@p_Out_InterestRate", DbType.Decimal, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestrate)
        ' Scale is fixed at 2 after the parameter is added. The interest rate therefore
        ' travels with two digits after the decimal point in both directions, for example 12.5
        ' goes as 12.50.
        CType(cmd.Parameters("@p_Out_InterestRate"), System.Data.IDbDataParameter).Scale = 2
        ' The three amounts use DbType.Currency, which SQL Server maps to money with four
        ' decimal places. The rate above is a plain Decimal with scale 2. Changing one type
        ' without the other changes how each value is rounded.
        db.AddParameter(cmd, "@p_Out_InterestAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_interestamount)
        db.AddParameter(cmd, "@p_Out_PenalInterestAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_penalinterestamount)
        db.AddParameter(cmd, "@p_Out_TotalInterestAmount", DbType.Currency, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalinterestamount)
        ' The error parameter is InputOutput, so the caller's current string is also sent in.
        ' A non-empty value left from an earlier call reaches the procedure as input.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size. With a size of 0,
        ' SqlClient rejects the command before it runs. Error text longer than 4000 characters
        ' comes back cut at 4000.
        cmd.Parameters("@error").Size = 4000
        If [debug].HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager on each call, not from the command's
            ' default. Long interest runs fail with a timeout exception once that limit is
            ' passed.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, Enterprise Library opens a connection for this call. With
            ' a transaction, the command runs on the transaction's own connection and inside
            ' its scope.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ' Work done here becomes permanent only if the caller later commits. A
                ' rollback undoes it even though this method returned normally.
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output and return values are read only after ExecuteDataSet has filled every
            ' result set. Output parameters are not populated until the reader underneath the
            ' fill has been fully consumed and closed.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' When the database returns NULL, the ByRef argument is not reset to Nothing.
                ' It keeps whatever value the caller passed in. Callers that reuse variables
                ' across calls should clear them first, or a stale value can look like a fresh
                ' result.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            ' The same NULL rule applies to each output: a NULL from the database leaves the
            ' caller's variable unchanged.
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_InterestRate")) Then
                p_out_interestrate = CType(db.GetParameterValue(cmd, "@p_Out_InterestRate"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_InterestAmount")) Then
                p_out_interestamount = CType(db.GetParameterValue(cmd, "@p_Out_InterestAmount"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_PenalInterestAmount")) Then
                p_out_penalinterestamount = CType(db.GetParameterValue(cmd, "@p_Out_PenalInterestAmount"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@p_Out_TotalInterestAmount")) Then
                p_out_totalinterestamount = CType(db.GetParameterValue(cmd, "@p_Out_TotalInterestAmount"), System.Nullable(Of Decimal))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' CStr converts the returned value to a String. An empty string from the
                ' procedure is returned as empty, not as Nothing.
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            ' The data set is returned only after all ByRef outputs are assigned. If any read
            ' above throws, the caller gets the exception and no data set.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran without a caller's
            ' transaction. A transaction's connection belongs to the caller and must stay open
            ' until the caller commits or rolls back. cmd.Connection can still be Nothing if
            ' execution failed before a connection was attached, which is why that case is
            ' tested before State.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_c_CCInterestPostingWithLimit"

    ''' <summary>
    ''' Executes pr_c_CCInterestPostingWithLimit stored procedure.
    ''' </summary>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="p_fromdate">An System.Nullable(Of DateTime) value holding the p_FromDate to be passed to the Database.</param>
    ''' <param name="p_todate">An System.Nullable(Of DateTime) value holding the p_ToDAte to be passed to the Database.</param>
    ''' <param name="p_orgelementid">An System.Nullable(Of Integer) value holding the p_OrgElementId to be passed to the Database.</param>
    ''' <param name="p_passofficer">An System.Nullable(Of Integer) value holding the p_PassOfficer to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CCInterestPostingWithLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' The parameterless-transaction form passes Nothing for both transaction and
        ' connection string name. It runs on the default database and on a connection that
        ' this call opens and closes itself.
        Return SqlStoredProcedureExecutor.pr_c_CCInterestPostingWithLimit(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, p_passofficer, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Executes pr_c_CCInterestPostingWithLimit stored procedure.
    ''' </summary>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="p_fromdate">An System.Nullable(Of DateTime) value holding the p_FromDate to be passed to the Database.</param>
    ''' <param name="p_todate">An System.Nullable(Of DateTime) value holding the p_ToDAte to be passed to the Database.</param>
    ''' <param name="p_orgelementid">An System.Nullable(Of Integer) value holding the p_OrgElementId to be passed to the Database.</param>
    ''' <param name="p_passofficer">An System.Nullable(Of Integer) value holding the p_PassOfficer to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <param name="connectionStringName">A string holding the connection string name.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CCInterestPostingWithLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean), ByVal connectionStringName As System.String) As System.Data.DataSet
        ' Forwards to the full overload with no transaction, so the named connection is opened
        ' and closed inside the call.
        Return pr_c_CCInterestPostingWithLimit(Nothing, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, p_passofficer, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_CCInterestPostingWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_CCInterestPostingWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="p_fromdate">An System.Nullable(Of DateTime) value holding the p_FromDate to be passed to the Database.</param>
    ''' <param name="p_todate">An System.Nullable(Of DateTime) value holding the p_ToDAte to be passed to the Database.</param>
    ''' <param name="p_orgelementid">An System.Nullable(Of Integer) value holding the p_OrgElementId to be passed to the Database.</param>
    ''' <param name="p_passofficer">An System.Nullable(Of Integer) value holding the p_PassOfficer to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <remarks>Can be used to execute a stored procedure under a given transaction if the client is supporting distributed / local transaction.</remarks>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CCInterestPostingWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs under the caller's transaction against the default database. The transaction
        ' must come from a connection to that database.
        Return SqlStoredProcedureExecutor.pr_c_CCInterestPostingWithLimit(transaction, return_value, p_accountheadid, p_fromdate, p_todate, p_orgelementid, p_passofficer, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_CCInterestPostingWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_CCInterestPostingWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="p_fromdate">An System.Nullable(Of DateTime) value holding the p_FromDate to be passed to the Database.</param>
    ''' <param name="p_todate">An System.Nullable(Of DateTime) value holding the p_ToDAte to be passed to the Database.</param>
    ''' <param name="p_orgelementid">An System.Nullable(Of Integer) value holding the p_OrgElementId to be passed to the Database.</param>
    ''' <param name="p_passofficer">An System.Nullable(Of Integer) value holding the p_PassOfficer to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <param name="connectionStringName">A string holding the connection string name.</param>
    ''' <remarks>Can be used to execute a stored procedure under a given transaction if the client is supporting distributed / local transaction.</remarks>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CCInterestPostingWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByVal p_orgelementid As System.Nullable(Of Integer), ByVal p_passofficer As System.Nullable(Of Integer), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean), ByVal connectionStringName As System.String) As System.Data.DataSet
        Dim db As Database
        ' The same connection rule as above applies: an empty or missing name selects
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_c_CCInterestPostingWithLimit")
        ' The return value is set by the procedure on exit. The incoming value of return_value
        ' is not sent.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Each unset input below is sent as DBNull, so the procedure sees NULL rather than a
        ' missing parameter.
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_fromdate.HasValue Then
            db.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(cmd, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_todate.HasValue Then
            ' The parameter name is spelled exactly as written because it has to match the
            ' procedure's parameter name.
            db.AddParameter(cmd, "@p_ToDAte", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(cmd, "@p_ToDAte", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If p_passofficer.HasValue Then
            db.AddParameter(cmd, "@p_PassOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_passofficer)
        Else
            db.AddParameter(cmd, "@p_PassOfficer", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The error text goes both ways. Whatever string the caller passes is sent in before
        ' the procedure can overwrite it.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Without an explicit size, SqlClient rejects a variable-length output parameter
        ' before running. Messages longer than 4000 characters are truncated.
        cmd.Parameters("@error").Size = 4000
        If [debug].HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, a connection is opened for this call only. Otherwise the
            ' command joins the caller's transaction and its connection.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The return value and error are read only after the fill has consumed every
            ' result set, because output values arrive only then.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                ' A NULL return value leaves the caller's return_value untouched instead of
                ' clearing it.
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' A NULL error from the database leaves the caller's previous error string in
                ' place. A stale message can survive from an earlier call.
                [error] = CStr(db.GetParameterValue(cmd, "@error"))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this call owns it. Under a caller's
            ' transaction it stays open for the caller to commit or roll back.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region

#Region "pr_c_CalActExcProductWithLimit"

    ''' <summary>
    ''' Executes pr_c_CalActExcProductWithLimit stored procedure.
    ''' </summary>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isNestedCalling to be passed to the Database.</param>
    ''' <param name="error">An integer value holding the error to be passed to the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CalActExcProductWithLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.Nullable(Of Integer), ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Passes Nothing for both transaction and connection name, so this call runs on the
        ' default database with its own short-lived connection.
        Return SqlStoredProcedureExecutor.pr_c_CalActExcProductWithLimit(Nothing, return_value, p_accountheadid, isnestedcalling, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Executes pr_c_CalActExcProductWithLimit stored procedure.
    ''' </summary>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isNestedCalling to be passed to the Database.</param>
    ''' <param name="error">An integer value holding the error to be passed to the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <param name="connectionStringName">A string holding the connection string name.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CalActExcProductWithLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.Nullable(Of Integer), ByVal [debug] As System.Nullable(Of Boolean), ByVal connectionStringName As System.String) As System.Data.DataSet
        ' Runs on the named connection, or the default when the name is empty, without any
        ' transaction.
        Return pr_c_CalActExcProductWithLimit(Nothing, return_value, p_accountheadid, isnestedcalling, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_CalActExcProductWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_CalActExcProductWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isNestedCalling to be passed to the Database.</param>
    ''' <param name="error">An integer value holding the error to be passed to the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <remarks>Can be used to execute a stored procedure under a given transaction if the client is supporting distributed / local transaction.</remarks>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CalActExcProductWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.Nullable(Of Integer), ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs inside the caller's transaction against the default database. The transaction's
        ' connection must point at that database.
        Return SqlStoredProcedureExecutor.pr_c_CalActExcProductWithLimit(transaction, return_value, p_accountheadid, isnestedcalling, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_CalActExcProductWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_CalActExcProductWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_AccountHeadId to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isNestedCalling to be passed to the Database.</param>
    ''' <param name="error">An integer value holding the error to be passed to the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <param name="connectionStringName">A string holding the connection string name.</param>
    ''' <remarks>Can be used to execute a stored procedure under a given transaction if the client is supporting distributed / local transaction.</remarks>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_CalActExcProductWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.Nullable(Of Integer), ByVal [debug] As System.Nullable(Of Boolean), ByVal connectionStringName As System.String) As System.Data.DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The procedure name and the parameter names below must match the database definition
        ' exactly.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_c_CalActExcProductWithLimit")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountheadid.HasValue Then
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(cmd, "@p_AccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        If isnestedcalling.HasValue Then
            ' isNestedCalling is passed through unchanged. When it has no value, the procedure
            ' receives NULL.
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, isnestedcalling)
        Else
            db.AddParameter(cmd, "@isNestedCalling", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Here the error is an Int32 rather than a string. Being fixed-width, it needs no
        ' Size, unlike the string error parameters in the other procedures. It is still
        ' InputOutput, so the caller's current value is sent in.
        db.AddParameter(cmd, "@error", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        If [debug].HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, [debug])
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' With no transaction, Enterprise Library opens the connection for this call
            ' alone. With one, the command uses the transaction's connection.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Outputs are available only now that the data set has been filled and the reader
            ' underneath is closed.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), System.Nullable(Of Integer))
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                ' A NULL error code leaves the caller's earlier value in place instead of
                ' resetting it to Nothing.
                [error] = CType(db.GetParameterValue(cmd, "@error"), System.Nullable(Of Integer))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is never closed here. Only a connection
            ' opened for this call is closed.
            If (transaction Is Nothing) AndAlso (Not cmd.Connection Is Nothing) AndAlso (cmd.Connection.State = ConnectionState.Open) Then
                cmd.Connection.Close()
            End If
        End Try
    End Function
#End Region


#Region "pr_c_DailyReverseBalancesCalWithLimit"

    ''' <summary>
    ''' Overloaded.Executes pr_c_DailyReverseBalancesCalWithLimit stored procedure.
    ''' </summary>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_sdate">An System.Nullable(Of DateTime) value holding the p_sDate to be passed to the Database.</param>
    ''' <param name="p_edate">An System.Nullable(Of DateTime) value holding the p_eDate to be passed to the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_accountHeadId to be passed to the Database.</param>
    ''' <param name="p_accountid">An System.Nullable(Of Integer) value holding the p_accountId to be passed to the Database.</param>
    ''' <param name="p_calculateunpostedinterest">An System.Nullable(Of Boolean) value holding the p_CalculateUnpostedInterest to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isnestedcalling to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_DailyReverseBalancesCalWithLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_sdate As System.Nullable(Of Date), ByVal p_edate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with Nothing for both transaction and connection name, so the default
        ' database is used on a connection opened for this call.
        Return SqlStoredProcedureExecutor.pr_c_DailyReverseBalancesCalWithLimit(Nothing, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, p_calculateunpostedinterest, isnestedcalling, [error], [debug], Nothing)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_DailyReverseBalancesCalWithLimit stored procedure.
    ''' </summary>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_sdate">An System.Nullable(Of DateTime) value holding the p_sDate to be passed to the Database.</param>
    ''' <param name="p_edate">An System.Nullable(Of DateTime) value holding the p_eDate to be passed to the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_accountHeadId to be passed to the Database.</param>
    ''' <param name="p_accountid">An System.Nullable(Of Integer) value holding the p_accountId to be passed to the Database.</param>
    ''' <param name="p_calculateunpostedinterest">An System.Nullable(Of Boolean) value holding the p_CalculateUnpostedInterest to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isnestedcalling to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <param name="connectionStringName">A string holding the connection string name.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_DailyReverseBalancesCalWithLimit(ByRef return_value As System.Nullable(Of Integer), ByVal p_sdate As System.Nullable(Of Date), ByVal p_edate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean), ByVal connectionStringName As System.String) As System.Data.DataSet
        ' Runs on the named connection, or on the default when the name is Nothing or empty,
        ' without a transaction.
        Return pr_c_DailyReverseBalancesCalWithLimit(Nothing, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, p_calculateunpostedinterest, isnestedcalling, [error], [debug], connectionStringName)
    End Function

    ''' <summary>
    ''' Overloaded.Executes pr_c_DailyReverseBalancesCalWithLimit stored procedure under a given transaction.
    ''' </summary>
    ''' <param name="transaction">DbTransaction under which the pr_c_DailyReverseBalancesCalWithLimit stored procedure to be executed.</param>
    ''' <param name="return_value">An integer value holding the return_value returned from the Database.</param>
    ''' <param name="p_sdate">An System.Nullable(Of DateTime) value holding the p_sDate to be passed to the Database.</param>
    ''' <param name="p_edate">An System.Nullable(Of DateTime) value holding the p_eDate to be passed to the Database.</param>
    ''' <param name="p_accountheadid">An System.Nullable(Of Integer) value holding the p_accountHeadId to be passed to the Database.</param>
    ''' <param name="p_accountid">An System.Nullable(Of Integer) value holding the p_accountId to be passed to the Database.</param>
    ''' <param name="p_calculateunpostedinterest">An System.Nullable(Of Boolean) value holding the p_CalculateUnpostedInterest to be passed to the Database.</param>
    ''' <param name="isnestedcalling">An System.Nullable(Of Boolean) value holding the isnestedcalling to be passed to the Database.</param>
    ''' <param name="error">A string value holding the error returned from the Database.</param>
    ''' <param name="debug">An System.Nullable(Of Boolean) value holding the debug to be passed to the Database.</param>
    ''' <returns>Returns a System.Data.DataSet filled with the records returned from the Database.</returns>
    Public Overloads Shared Function pr_c_DailyReverseBalancesCalWithLimit(ByVal transaction As DbTransaction, ByRef return_value As System.Nullable(Of Integer), ByVal p_sdate As System.Nullable(Of Date), ByVal p_edate As System.Nullable(Of Date), ByVal p_accountheadid As System.Nullable(Of Integer), ByVal p_accountid As System.Nullable(Of Integer), ByVal p_calculateunpostedinterest As System.Nullable(Of Boolean), ByVal isnestedcalling As System.Nullable(Of Boolean), ByRef [error] As System.String, ByVal [debug] As System.Nullable(Of Boolean)) As System.Data.DataSet
        ' Runs under the caller's transaction on the default database. The connection stays
        ' open afterwards because the caller owns the transaction.
        Return SqlStoredProcedureExecutor.pr_c_DailyReverseBalancesCalWithLimit(transaction, return_value, p_sdate, p_edate, p_accountheadid, p_accountid, p_calculateunpostedinterest, isnestedcalling, [error], [debug], Nothing)
    End Function
#End Region

End Class
