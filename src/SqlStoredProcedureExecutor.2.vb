' Wraps stored procedures as typed shared functions that return a DataSet. Each full overload
' picks an Enterprise Library Database from the given connection string name or the configured
' default, and builds a stored-procedure command with one parameter per argument. It runs the
' command into a DataSet, then copies the return code and any output row count back through ByRef
' arguments. The shorter Pr_a_SB_ overloads pass Nothing for the transaction and/or the connection
' string name and forward to a longer overload, so the parameter building lives in one place per
' procedure. With a transaction the call joins it and leaves the connection open; without one the
' function closes the command's connection when it finishes.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Runs Pr_LoanRepaymentEMI with the loan terms and returns whatever result sets the procedure
    ''' produces. Every nullable argument left as Nothing reaches the procedure as SQL NULL.
    ''' return_value is overwritten only when the procedure yields a non-null return code.
    ''' </summary>
    Public Shared Function Pr_LoanRepaymentEMI(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_accountid As Integer?, ByVal p_expirydate As Date?, ByVal p_instappfreq As Short?, ByVal p_firstinstallmentdate As Date?, ByVal p_loanamount As Decimal?, ByVal p_installmentamount As Decimal?, ByVal p_interestrate As Decimal?, ByVal p_sanctiondate As Date?, ByVal p_penalinterestrate As Decimal?, ByVal p_noofinstallment As Decimal?, ByVal p_execproc As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Both Nothing and "" fall back to ConfigManager.ConnectionStringName, so an empty name
        ' never reaches DatabaseFactory.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The text must match the procedure name in the database exactly, because the command type
        ' is stored procedure and no SQL is composed here.
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_LoanRepaymentEMI")

        ' A ReturnValue-direction parameter sends nothing to the server, so the incoming
        ' return_value only seeds the slot; the real code is read back after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' A Nullable with no value tests as Nothing here. DBNull.Value is bound instead so the
        ' procedure receives NULL, which is what a missing account id becomes.
        If p_accountid Is Nothing Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        End If

        If p_expirydate Is Nothing Then
            db.AddParameter(command, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_expiryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_expirydate)
        End If

        If p_instappfreq Is Nothing Then
            db.AddParameter(command, "@p_instAppFreq", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_instAppFreq", DbType.Int16, ParameterDirection.Input, "", DataRowVersion.Current, p_instappfreq)
        End If

        If p_firstinstallmentdate Is Nothing Then
            db.AddParameter(command, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_firstInstallmentDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_firstinstallmentdate)
        End If

        ' DbType.Currency binds the amount as a money value rather than a plain decimal, matching
        ' p_installmentAmount below.
        If p_loanamount Is Nothing Then
            db.AddParameter(command, "@p_loanAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_loanAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_loanamount)
        End If

        If p_installmentamount Is Nothing Then
            db.AddParameter(command, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_installmentAmount", DbType.Currency, ParameterDirection.Input, "", DataRowVersion.Current, p_installmentamount)
        End If

        If p_interestrate Is Nothing Then
            db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_interestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_interestrate)
        End If
        ' The parameter is looked up by the exact name used in AddParameter, so this line must
        ' come after the add. Scale 2 declares two decimal places, so a rate of 10.5 is described
        ' to the provider as 10.50.
        CType(command.Parameters("@p_interestRate"), IDbDataParameter).Scale = 2

        If p_sanctiondate Is Nothing Then
            db.AddParameter(command, "@p_sanctionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_sanctionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_sanctiondate)
        End If

        If p_penalinterestrate Is Nothing Then
            db.AddParameter(command, "@p_penalInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_penalInterestRate", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_penalinterestrate)
        End If
        ' Same two-place scale as the interest rate, applied whether the value is set or NULL.
        CType(command.Parameters("@p_penalInterestRate"), IDbDataParameter).Scale = 2

        ' The installment count is bound as a Decimal, and unlike the two rates it gets no
        ' explicit scale.
        If p_noofinstallment Is Nothing Then
            db.AddParameter(command, "@p_noOfInstallment", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_noOfInstallment", DbType.Decimal, ParameterDirection.Input, "", DataRowVersion.Current, p_noofinstallment)
        End If

        ' p_execProc is passed as a nullable bit, so Nothing, True and False are three distinct
        ' inputs to the procedure.
        If p_execproc Is Nothing Then
            db.AddParameter(command, "@p_execProc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_execProc", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_execproc)
        End If

        Try
            ' CommandTimeout is in seconds and comes from configuration, so every wrapper in this
            ' class shares the same limit.
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSetValue As DataSet
            ' Without a transaction the Database manages its own connection. With one, the command
            ' runs on the transaction's connection so its work commits or rolls back with the
            ' caller's other statements.
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If

            ' ExecuteDataSet has fully read every result set before this point, so the return
            ' value is available. If it is DBNull, the caller's variable keeps whatever it held
            ' before the call.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call that owns its connection closes it. When a transaction is supplied, the
            ' connection belongs to the caller and must stay open for later commands in the same
            ' transaction.
            If transaction Is Nothing Then
                ' Checks for a non-null, open connection first, because the command may hold no
                ' connection or an already closed one by the time this runs.
                If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Simplest form of Pr_a_SB_GetRoles: no transaction and the default configured connection
    ''' string.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetRoles(ByRef [return_value] As Integer?, ByVal p_rolename As String, ByVal p_modulename As String, ByVal p_designation As String, ByVal p_userid As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet
        Return Pr_a_SB_GetRoles(Nothing, [return_value], p_rolename, p_modulename, p_designation, p_userid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs outside any transaction against the named connection string; Nothing or "" for the name
    ''' still means the configured default.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetRoles(ByRef [return_value] As Integer?, ByVal p_rolename As String, ByVal p_modulename As String, ByVal p_designation As String, ByVal p_userid As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_a_SB_GetRoles(Nothing, [return_value], p_rolename, p_modulename, p_designation, p_userid, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Joins the caller's transaction and uses the default connection string; the caller stays
    ''' responsible for committing and closing.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetRoles(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_rolename As String, ByVal p_modulename As String, ByVal p_designation As String, ByVal p_userid As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet
        Return Pr_a_SB_GetRoles(transaction, [return_value], p_rolename, p_modulename, p_designation, p_userid, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function


    ''' <summary>
    ''' Full Pr_a_SB_GetRoles overload that does the work for the three above. It filters roles by
    ''' name, module, designation and user, and passes rowCount and criteria to the procedure. The
    ''' procedure's total row count comes back through p_out_totalrowcount, and the result rows come
    ''' back as the DataSet.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetRoles(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_rolename As String, ByVal p_modulename As String, ByVal p_designation As String, ByVal p_userid As Integer?, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Builds the command, then adds parameters. Names and order must agree with the
        ' procedure's signature, since each is bound by name with an @ prefix.
        Dim command As DbCommand = db.GetStoredProcCommand("Pr_a_SB_GetRoles")

        ' Reserves the return-code slot before the inputs, as in every wrapper here; its incoming
        ' value is not sent.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' Role, module and designation are bound as AnsiString, that is non-Unicode text, and
        ' Nothing becomes NULL.
        If p_rolename Is Nothing Then
            db.AddParameter(command, "@p_RoleName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_RoleName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_rolename)
        End If
        ' Size caps each variable-length string at 100 characters when sent; it is set after the
        ' add because the lookup needs the parameter to exist.
        command.Parameters("@p_RoleName").Size = 100

        If p_modulename Is Nothing Then
            db.AddParameter(command, "@p_ModuleName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_ModuleName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_modulename)
        End If
        command.Parameters("@p_ModuleName").Size = 100

        If p_designation Is Nothing Then
            db.AddParameter(command, "@p_Designation", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_Designation", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_designation)
        End If
        command.Parameters("@p_Designation").Size = 100

        If p_userid Is Nothing Then
            db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_UserId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_userid)
        End If

        If p_rowcount Is Nothing Then
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        End If

        ' This is the only argument bound InputOutput. The caller's current p_out_totalrowcount is
        ' sent in, even when it has no value, and the procedure may replace it.
        db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If p_criteria Is Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        End If
        ' Criteria gets a larger cap of 1000 characters than the name filters, so longer filter
        ' text fits before it is cut.
        command.Parameters("@p_criteria").Size = 1000

        ' The debug flag is forwarded as given. Nothing becomes NULL, leaving the procedure to
        ' apply its own handling.
        If debug Is Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If

            ' The return code is read only after ExecuteDataSet finishes, because output and
            ' return values are not filled until the results are consumed.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' The total row count is copied back only when non-null. For example, a caller passing
            ' 0 whose procedure leaves the output NULL still sees 0 afterwards.
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(command, "@p_out_totalRowCount")
            End If

            Return dataSetValue
        Catch ex As Exception
            ' Any failure from execution or from reading outputs propagates to the caller. The
            ' Finally block below still runs, so an owned connection is closed even on error.
            Throw ex
        Finally
            ' Same ownership rule as the other wrappers: close only when this call created the
            ' connection, never inside a caller's transaction.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Simplest form of Pr_a_SB_GetUsersAdmin, with no transaction and the default configured
    ''' connection string.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersAdmin(ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet
        Return Pr_a_SB_GetUsersAdmin(Nothing, [return_value], p_loginname, p_orgelementid, p_level, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs outside any transaction against the named connection string, or against the configured
    ''' default if the name is empty.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersAdmin(ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_a_SB_GetUsersAdmin(Nothing, [return_value], p_loginname, p_orgelementid, p_level, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Joins the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersAdmin(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet
        Return Pr_a_SB_GetUsersAdmin(transaction, [return_value], p_loginname, p_orgelementid, p_level, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function


    ''' <summary>
    ''' Full Pr_a_SB_GetUsersAdmin overload. It filters users by login name, org element and level,
    ''' follows the same execute-then-read-outputs sequence as Pr_a_SB_GetRoles, and returns the
    ''' rows with the total count in p_out_totalrowcount.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersAdmin(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_a_SB_GetUsersAdmin")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, [return_value])

        ' Login name is bound as non-Unicode text, with Nothing sent as NULL.
        If p_loginname Is Nothing Then
            db.AddParameter(command, "@p_LoginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_LoginName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_loginname)
        End If
        ' Caps the login name at 100 characters when sent; this line must follow the add above it.
        command.Parameters("@p_LoginName").Size = 100

        ' The org element id is an Int32 filter; Nothing passes NULL rather than 0, so the
        ' procedure can tell "no filter" from id 0.
        If p_orgelementid Is Nothing Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        End If

        If p_level Is Nothing Then
            db.AddParameter(command, "@p_Level", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_Level", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_level)
        End If
        ' Level is text, not a number, and is capped at 100 characters like the login name.
        command.Parameters("@p_Level").Size = 100

        If p_rowcount Is Nothing Then
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        End If

        ' Sends the caller's current total row count in and lets the procedure overwrite it,
        ' exactly as in Pr_a_SB_GetRoles.
        db.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If p_criteria Is Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        End If
        ' Criteria is capped at 1000 characters, matching the roles wrapper.
        command.Parameters("@p_criteria").Size = 1000

        If debug Is Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut

            Dim dataSetValue As DataSet
            If transaction Is Nothing Then
                ' With no transaction, the Database opens and manages the connection for this
                ' single call.
                dataSetValue = db.ExecuteDataSet(command)
            Else
                dataSetValue = db.ExecuteDataSet(command, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                [return_value] = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' A NULL total row count leaves p_out_totalrowcount unchanged instead of setting it to
            ' Nothing.
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(command, "@p_out_totalRowCount")
            End If

            Return dataSetValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Leaves a transaction's connection open for the caller and closes only a connection
            ' this call opened itself.
            If transaction Is Nothing Then
                If command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                    command.Connection.Close()
                End If
            End If
        End Try
    End Function

    ''' <summary>
    ''' Simplest form of Pr_a_SB_GetUsersBM. It takes the same arguments as Pr_a_SB_GetUsersAdmin
    ''' and runs with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersBM(ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet
        Return Pr_a_SB_GetUsersBM(Nothing, [return_value], p_loginname, p_orgelementid, p_level, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function


    ''' <summary>
    ''' Runs outside any transaction against the named connection string, falling back to the
    ''' configured default when the name is empty.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersBM(ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) As DataSet
        Return Pr_a_SB_GetUsersBM(Nothing, [return_value], p_loginname, p_orgelementid, p_level, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Joins the caller's transaction with the default connection string. return_value and
    ''' p_out_totalrowcount pass by reference, so the longer overload's read-back reaches this
    ''' caller.
    ''' </summary>
    Public Shared Function Pr_a_SB_GetUsersBM(ByVal transaction As DbTransaction, ByRef [return_value] As Integer?, ByVal p_loginname As String, ByVal p_orgelementid As Integer?, ByVal p_level As String, ByVal p_rowcount As Integer?, ByRef p_out_totalrowcount As Integer?, ByVal p_criteria As String, ByVal debug As Boolean?) As DataSet
        Return Pr_a_SB_GetUsersBM(transaction, [return_value], p_loginname, p_orgelementid, p_level, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function

End Class
