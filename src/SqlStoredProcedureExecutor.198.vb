' Runs a set of read-only stored procedures and hands each result back as a DataSet, with the
' status code and message returned through ByRef arguments. Each region has shorter overloads that
' pass Nothing for the transaction and/or connection string name, and a full overload that does
' the work. The full overload picks a Database from a named connection string, adds the
' return-value, input, InputOutput error and debug parameters, and runs the command either on its
' own or inside the caller's transaction. It then copies non-null output values back into the
' caller's variables. The only shared state is read from ConfigManager: the default connection
' string name and the command timeout.
Imports System
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

#Region " pr_s_getStepWiseDesignation "

    ''' <summary>
    ''' Simplest form, with no transaction and the configured default connection. Because
    ''' return_value and error are ByRef, the caller's variables are overwritten after the call
    ''' whenever the procedure sends back non-null values.
    ''' </summary>
    Public Shared Function pr_s_getStepWiseDesignation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getStepWiseDesignation(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Outside any transaction, but against the named connection string. Passing Nothing or "" here
    ''' behaves the same as the shorter overload, because the full overload falls back to the
    ''' configured name.
    ''' </summary>
    Public Shared Function pr_s_getStepWiseDesignation(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getStepWiseDesignation(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's open transaction with the default connection string. The connection
    ''' is left open afterwards, so the caller still owns commit, rollback and closing.
    ''' </summary>
    Public Shared Function pr_s_getStepWiseDesignation(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getStepWiseDesignation(transaction, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload that the three shorter pr_s_getStepWiseDesignation forms delegate to. All
    ''' parameters are attached to cmd before execution. Output values are copied into return_value
    ''' and error only after ExecuteDataSet has finished, so nothing the caller passed is changed if
    ''' execution throws.
    ''' </summary>
    Public Shared Function pr_s_getStepWiseDesignation(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim func As String = "pr_s_getStepWiseDesignation"
        Dim db As Database
        ' IsNullOrEmpty makes Nothing and "" equivalent, and both select
        ' ConfigManager.ConnectionStringName. Any other text, such as "Reporting", is used as
        ' given and must name a configured connection string.
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' func holds the stored procedure name. GetStoredProcCommand sets the command to call that
        ' procedure by name.
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        ' The ReturnValue direction means the procedure's integer status is what gets read back
        ' here after execution, whatever is passed in.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The name "@Error" uses this exact casing, and the GetParameterValue lookup below uses
        ' the same string, so both must change together.
        db.AddParameter(cmd, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Fixing Size at 4000 lets a message of up to 4000 characters come back, instead of the
        ' room for returned text depending on the length of the value the caller sent in.
        cmd.Parameters("@Error").Size = 4000
        ' A null debug becomes DBNull, so the procedure receives SQL NULL. A value of True or
        ' False is sent as a boolean.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        Try
            ' The timeout comes from configuration and must be set before execution to take
            ' effect. It applies to every procedure in this class alike.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            ' Without a transaction, Enterprise Library opens and manages its own connection. With
            ' one, the command runs on the transaction's connection so it sees that transaction's
            ' uncommitted work.
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' When the procedure returns NULL, the caller's return_value keeps whatever it held
            ' before the call. For example, a caller passing 7 gets 7 back unless a non-null
            ' status arrives.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            ' The error text is overwritten only when the procedure sends back a non-null value.
            ' Otherwise the caller's string, for example "", is left untouched.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@Error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@Error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' The close only happens when no transaction was given. A caller-supplied
            ' transaction's connection must stay open for the caller's later commands and its
            ' commit or rollback.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " pr_s_getSummaryOfLoan "

    ''' <summary>
    ''' Loan summary for a starting date, with no transaction and the default connection. Passing
    ''' Nothing for p_startingdate sends SQL NULL to the procedure.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoan(ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getSummaryOfLoan(Nothing, return_value, p_startingdate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same as above, but against the named connection string. An empty name falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoan(ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getSummaryOfLoan(Nothing, return_value, p_startingdate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Loan summary inside the caller's transaction, using the default connection string.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoan(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getSummaryOfLoan(transaction, return_value, p_startingdate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_s_getSummaryOfLoan, following the same build–execute–copy-back sequence
    ''' as the other regions, with one extra date input.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoan(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim func As String = "pr_s_getSummaryOfLoan"
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing date becomes DBNull rather than DateTime.MinValue, so the procedure can tell
        ' "not given" from a real date.
        If (p_startingdate.HasValue) Then
            db.AddParameter(cmd, "@p_startingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startingdate)
        Else
            db.AddParameter(cmd, "@p_startingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Here the error parameter is named "@error" in lower case. The name passed to
        ' GetParameterValue below must match this exact string.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The timeout and the choice between the transaction and non-transaction paths work as in
        ' pr_s_getStepWiseDesignation.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A NULL status keeps the caller's prior return_value. A non-null status replaces it.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls made without a caller transaction.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " pr_s_getSummaryOfLoanDetails "

    ''' <summary>
    ''' Loan detail for a starting date and a loan id, outside any transaction, with the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoanDetails(ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByVal p_loanid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getSummaryOfLoanDetails(Nothing, return_value, p_startingdate, p_loanid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same as above, with a connection string name that falls back to the configured default when
    ''' Nothing or empty.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoanDetails(ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByVal p_loanid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getSummaryOfLoanDetails(Nothing, return_value, p_startingdate, p_loanid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Loan detail inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoanDetails(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByVal p_loanid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getSummaryOfLoanDetails(transaction, return_value, p_startingdate, p_loanid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_s_getSummaryOfLoanDetails. Both inputs are optional, and each is sent
    ''' as SQL NULL when it has no value.
    ''' </summary>
    Public Shared Function pr_s_getSummaryOfLoanDetails(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_startingdate As Nullable(Of DateTime), ByVal p_loanid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim func As String = "pr_s_getSummaryOfLoanDetails"
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_startingdate.HasValue) Then
            db.AddParameter(cmd, "@p_startingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_startingdate)
        Else
            db.AddParameter(cmd, "@p_startingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' p_loanid is sent as an Int32. For example, Nothing becomes DBNull and 42 becomes 42. No
        ' range check is made here.
        If (p_loanid.HasValue) Then
            db.AddParameter(cmd, "@p_loanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_loanid)
        Else
            db.AddParameter(cmd, "@p_loanId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Output error parameter, sized below so that text of up to 4000 characters can be
        ' returned.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execution, copy-back and connection handling match the other full overloads in this
        ' class.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open after the call.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " pr_s_getTaxRateDetails "

    ''' <summary>
    ''' Tax rate details for a date window, with no transaction and the default connection.
    ''' </summary>
    Public Shared Function pr_s_getTaxRateDetails(ByRef return_value As Nullable(Of Int32), ByVal p_witheffectfrom As Nullable(Of DateTime), ByVal p_witheffectto As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getTaxRateDetails(Nothing, return_value, p_witheffectfrom, p_witheffectto, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same window query against a named connection string.
    ''' </summary>
    Public Shared Function pr_s_getTaxRateDetails(ByRef return_value As Nullable(Of Int32), ByVal p_witheffectfrom As Nullable(Of DateTime), ByVal p_witheffectto As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getTaxRateDetails(Nothing, return_value, p_witheffectfrom, p_witheffectto, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Same window query inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_s_getTaxRateDetails(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_witheffectfrom As Nullable(Of DateTime), ByVal p_witheffectto As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getTaxRateDetails(transaction, return_value, p_witheffectfrom, p_witheffectto, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_s_getTaxRateDetails. The two dates are sent as given, with no
    ''' comparison between them in this code, so any ordering rule is left to the procedure.
    ''' </summary>
    Public Shared Function pr_s_getTaxRateDetails(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_witheffectfrom As Nullable(Of DateTime), ByVal p_witheffectto As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim func As String = "pr_s_getTaxRateDetails"
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Either end of the window may be omitted. For example, passing only p_witheffectfrom
        ' sends that date and SQL NULL for @p_withEffectTo.
        If (p_witheffectfrom.HasValue) Then
            db.AddParameter(cmd, "@p_withEffectFrom", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_witheffectfrom)
        Else
            db.AddParameter(cmd, "@p_withEffectFrom", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_witheffectto.HasValue) Then
            db.AddParameter(cmd, "@p_withEffectTo", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_witheffectto)
        Else
            db.AddParameter(cmd, "@p_withEffectTo", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Output error parameter, named "@error" in lower case to match the lookup after
        ' execution.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The result set and output parameters are read after ExecuteDataSet returns.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method ran without a caller transaction.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " pr_s_getUserList "

    ''' <summary>
    ''' User list with no inputs besides debug, outside any transaction, using the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_s_getUserList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getUserList(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' User list against a named connection string, with the same empty-name fallback.
    ''' </summary>
    Public Shared Function pr_s_getUserList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getUserList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' User list inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_s_getUserList(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getUserList(transaction, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_s_getUserList. Apart from the status, error and debug parameters, it
    ''' sends no inputs.
    ''' </summary>
    Public Shared Function pr_s_getUserList(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim func As String = "pr_s_getUserList"
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' The debug parameter is named "@debug" in lower case here. The names must match the
        ' procedure's declared parameters.
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Execution and copy-back follow the same sequence as the other procedures in this class.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection stays open when the caller's transaction is in use.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " pr_s_getVariance "

    ''' <summary>
    ''' Variance for an org element between two salary dates, with no transaction and the default
    ''' connection.
    ''' </summary>
    Public Shared Function pr_s_getVariance(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_currentsalarydate As Nullable(Of DateTime), ByVal p_previoussalarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getVariance(Nothing, return_value, p_orgelementid, p_currentsalarydate, p_previoussalarydate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same query against a named connection string.
    ''' </summary>
    Public Shared Function pr_s_getVariance(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_currentsalarydate As Nullable(Of DateTime), ByVal p_previoussalarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getVariance(Nothing, return_value, p_orgelementid, p_currentsalarydate, p_previoussalarydate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Same query inside the caller's transaction.
    ''' </summary>
    Public Shared Function pr_s_getVariance(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_currentsalarydate As Nullable(Of DateTime), ByVal p_previoussalarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getVariance(transaction, return_value, p_orgelementid, p_currentsalarydate, p_previoussalarydate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Full overload for pr_s_getVariance. Each of the three inputs is optional and becomes SQL
    ''' NULL when it has no value.
    ''' </summary>
    Public Shared Function pr_s_getVariance(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_currentsalarydate As Nullable(Of DateTime), ByVal p_previoussalarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim func As String = "pr_s_getVariance"
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The org element id is sent as Int32. For example, Nothing becomes DBNull and 12 becomes
        ' 12.
        If (p_orgelementid.HasValue) Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The two dates are passed through without being compared with each other.
        If (p_currentsalarydate.HasValue) Then
            db.AddParameter(cmd, "@p_currentSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_currentsalarydate)
        Else
            db.AddParameter(cmd, "@p_currentSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_previoussalarydate.HasValue) Then
            db.AddParameter(cmd, "@p_previousSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_previoussalarydate)
        Else
            db.AddParameter(cmd, "@p_previousSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Output error parameter with a 4000-character capacity for returned text.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' ExecuteDataSet runs either with or without the caller's transaction, before any output
        ' values are read.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A NULL status leaves return_value as it was. For example, an incoming Nothing stays
            ' Nothing.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only for calls made without a transaction.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region

#Region " pr_s_getVarianceDetails "

    ''' <summary>
    ''' Runs pr_s_getVarianceDetails for one org element between two pay dates, the current
    ''' salary date before the previous one.
    ''' </summary>
    Public Shared Function pr_s_getVarianceDetails(ByVal transaction As Common.DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_currentsalarydate As Nullable(Of DateTime), ByVal p_previoussalarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Takes the same inputs as pr_s_getVariance but calls the detail procedure. Its debug
        ' parameter is named "@debug" in lower case.
        Dim func As String = "pr_s_getVarianceDetails"
        Dim db As Database
        If (String.IsNullOrEmpty(connectionStringName)) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' The parameter order and the null-to-DBNull handling match pr_s_getVariance.
        Dim cmd As Common.DbCommand = db.GetStoredProcCommand(func)
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If (p_orgelementid.HasValue) Then
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(cmd, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Neither date is compared with the other here. Both go to the procedure as given, with
        ' Nothing becoming DBNull.
        If (p_currentsalarydate.HasValue) Then
            db.AddParameter(cmd, "@p_currentSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_currentsalarydate)
        Else
            db.AddParameter(cmd, "@p_currentSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If (p_previoussalarydate.HasValue) Then
            db.AddParameter(cmd, "@p_previousSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_previoussalarydate)
        Else
            db.AddParameter(cmd, "@p_previousSalaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If (debug.HasValue) Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The timeout comes from ConfigManager before execution starts.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim dsRet As DataSet
            If (transaction Is Nothing) Then
                dsRet = db.ExecuteDataSet(cmd)
            Else
                dsRet = db.ExecuteDataSet(cmd, transaction)
            End If
            ' The status and error text are copied back only when non-null, and only after the
            ' result set has been loaded.
            If (Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE"))) Then
                return_value = CType(db.GetParameterValue(cmd, "@RETURN_VALUE"), Nullable(Of Int32))
            End If
            If (Not IsDBNull(db.GetParameterValue(cmd, "@error"))) Then
                [error] = CType(db.GetParameterValue(cmd, "@error"), String)
            End If
            Return dsRet
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction keeps its connection open after the call.
            If (transaction Is Nothing) Then
                If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' The only shorter form for pr_s_getVarianceDetails. It runs without a transaction against the
    ''' configured default connection by passing Nothing for both.
    ''' </summary>
    Public Shared Function pr_s_getVarianceDetails(ByRef return_value As Nullable(Of Int32), ByVal p_orgelementid As Nullable(Of Int32), ByVal p_currentsalarydate As Nullable(Of DateTime), ByVal p_previoussalarydate As Nullable(Of DateTime), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        Return SqlStoredProcedureExecutor.pr_s_getVarianceDetails(Nothing, return_value, p_orgelementid, p_currentsalarydate, p_previoussalarydate, [error], debug, Nothing)

    End Function

#End Region

End Class
