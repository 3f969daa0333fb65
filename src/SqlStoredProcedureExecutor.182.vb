' Wraps a set of SQL Server stored procedures so each can be called as a typed function that
' returns a DataSet, built on the data-access library's Database and DatabaseFactory classes. Each
' procedure has up to three short overloads that fill in a null transaction and/or a null
' connection name, and all of them forward to one full overload. The full overload resolves the
' database, builds the command with a return-value slot, inputs, an in/out @error text and a
' @debug flag, then runs it inside or outside the caller's transaction. After the call, the return
' code and error text are copied back through ByRef arguments. The database connection is closed
' only when the method owned it.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.Sql


Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Full form for pr_s_GetAllowanceDeductionStepAndBranchWise: p_source is the only business
    ''' input, and the result sets come back as the DataSet while return_value and [error] are
    ''' overwritten only when the procedure actually set them.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceDeductionStepAndBranchWise(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_source As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        ' Nothing and "" both take this branch, so passing an empty name gives the configured
        ' default connection rather than failing on a blank lookup.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is created unbound to any connection; ExecuteDataSet supplies one (or the
        ' transaction's) when it runs.
        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetAllowanceDeductionStepAndBranchWise")
        ' The slot for the procedure's RETURN code is registered first; the value passed in is
        ' only an initial placeholder, since a ReturnValue parameter is filled by the server.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing string becomes DBNull so the procedure sees SQL NULL; passing Nothing directly
        ' would leave the parameter value unset.
        If p_source IsNot Nothing Then
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(cmd, "@p_Source", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Declares @p_Source as a 15-character varchar parameter after it has been added,
        ' whichever branch added it.
        cmd.Parameters("@p_Source").Size = 15
        ' InputOutput lets the caller send in an initial message and receive the procedure's text
        ' back in the same argument.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit size so the provider can allocate
        ' room for the returned text; 4000 is the width used for every @error here.
        cmd.Parameters("@error").Size = 4000
        ' HasValue separates True/False from an unset flag; an unset flag is sent as NULL, so the
        ' procedure's own handling of NULL applies.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        Try
            ' The timeout comes from shared configuration, so every wrapper in this class waits
            ' the same length of time.
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction the library opens and manages its own connection; with one,
            ' the command runs on that transaction's connection so it joins the caller's unit of
            ' work.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Output values are read only after ExecuteDataSet has finished, because the provider
            ' fills them once the result sets are consumed; a DBNull leaves the caller's previous
            ' return_value untouched, e.g. a caller passing 5 keeps 5 if nothing came back, or
            ' gets 0 if the procedure returned 0.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            ' The Object from GetParameterValue is assigned to a String by implicit late
            ' conversion, which is why the DBNull test must come first.
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' A caller-supplied transaction owns its connection, so it is left open for the caller
            ' to commit or roll back; only a connection the method itself caused to open is closed
            ' here.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Shortest form: no transaction and the configured default connection, forwarding to the
    ''' six-argument overload.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceDeductionWiseList(ByRef return_value As Nullable(Of Integer), ByVal p_type As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetAllowanceDeductionWiseList(Nothing, return_value, p_type, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Runs outside any transaction against a named connection; a Nothing or empty name still falls
    ''' back to the default.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceDeductionWiseList(ByRef return_value As Nullable(Of Integer), ByVal p_type As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetAllowanceDeductionWiseList(Nothing, return_value, p_type, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Joins the given transaction and uses the default connection name.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceDeductionWiseList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_type As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetAllowanceDeductionWiseList(transaction, return_value, p_type, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_GetAllowanceDeductionWiseList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_type As String, ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetAllowanceDeductionWiseList")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing type is sent as SQL NULL, not as an empty string; "" is a real value and is
        ' passed through unchanged.
        If p_type IsNot Nothing Then
            db.AddParameter(cmd, "@p_Type", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_type)
        Else
            db.AddParameter(cmd, "@p_Type", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Sets @p_Type to the same 15-character width used for @p_Source above.
        cmd.Parameters("@p_Type").Size = 15
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        ' The parameter is named @debug in lower case here, matching the first procedure; later
        ' procedures register @Debug.
        If debug.HasValue Then
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Everything from here runs under the try block so that the finally block can release a
        ' method-owned connection even when execution throws.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' When transaction is Nothing the command runs on its own connection; otherwise it
            ' runs inside the given transaction.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' Copies the return code only when the server supplied one, so a NULL return leaves
            ' the caller's value as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped for a caller's transaction, because closing its connection would
            ' end the caller's unit of work before commit.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default-connection, non-transactional form; p_employeeid is the only input.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceIdEmloyeeConfiguration(ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetAllowanceIdEmloyeeConfiguration(Nothing, return_value, p_employeeid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form with no transaction.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceIdEmloyeeConfiguration(ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetAllowanceIdEmloyeeConfiguration(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional form that keeps the configured default connection.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceIdEmloyeeConfiguration(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetAllowanceIdEmloyeeConfiguration(transaction, return_value, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_s_GetAllowanceIdEmloyeeConfiguration: same steps as above, with a nullable
    ''' integer employee id as the single input.
    ''' </summary>
    Public Shared Function pr_s_GetAllowanceIdEmloyeeConfiguration(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetAllowanceIdEmloyeeConfiguration")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' HasValue chooses between the id and SQL NULL; for example Nothing is sent as NULL while
        ' 0 is sent as the integer 0, so the two are not interchangeable.
        If p_employeeid.HasValue Then
            db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(cmd, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' No size is set for the employee id because Int32 is fixed-width; only the
        ' variable-length @error text needs one.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            ' From this procedure on, the flag is registered as @Debug.
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Same execute, copy-back and close sequence as the methods above; output values are valid
        ' only after ExecuteDataSet returns.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Applies the same ownership rule as before: the connection is left open when it
            ' belongs to the caller's transaction.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default-connection, non-transactional form taking a salary date and a bank id, either of
    ''' which may be Nothing.
    ''' </summary>
    Public Shared Function pr_s_GetBankSchedule(ByRef return_value As Nullable(Of Integer), ByVal p_salarydate As Nullable(Of Date), ByVal p_bankid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetBankSchedule(Nothing, return_value, p_salarydate, p_bankid, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form with no transaction.
    ''' </summary>
    Public Shared Function pr_s_GetBankSchedule(ByRef return_value As Nullable(Of Integer), ByVal p_salarydate As Nullable(Of Date), ByVal p_bankid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetBankSchedule(Nothing, return_value, p_salarydate, p_bankid, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional form on the default connection.
    ''' </summary>
    Public Shared Function pr_s_GetBankSchedule(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_salarydate As Nullable(Of Date), ByVal p_bankid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetBankSchedule(transaction, return_value, p_salarydate, p_bankid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_s_GetBankSchedule with two independent nullable filters, each converted to
    ''' SQL NULL on its own.
    ''' </summary>
    Public Shared Function pr_s_GetBankSchedule(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_salarydate As Nullable(Of Date), ByVal p_bankid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetBankSchedule")
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The date is typed as DateTime; a Date without a value becomes NULL rather than a default
        ' date such as the minimum value.
        If p_salarydate.HasValue Then
            db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_salarydate)
        Else
            db.AddParameter(cmd, "@p_salaryDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Checked separately from the date, so a call can send a date with a NULL bank, a bank
        ' with a NULL date, or both NULL.
        If p_bankid.HasValue Then
            db.AddParameter(cmd, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_bankid)
        Else
            db.AddParameter(cmd, "@p_bankId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The current value of [error] is sent in, and the procedure's text replaces it on return
        ' unless the output is NULL.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Same execute and copy-back sequence as the other procedures; the result sets are
        ' returned unchanged in the DataSet.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            ' A NULL return code leaves the caller's return_value as it was.
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default-connection, non-transactional form; this procedure takes no business input, only the
    ''' shared status, error and debug parameters.
    ''' </summary>
    Public Shared Function pr_s_GetCity(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetCity(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form with no transaction.
    ''' </summary>
    Public Shared Function pr_s_GetCity(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetCity(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional form on the default connection.
    ''' </summary>
    Public Shared Function pr_s_GetCity(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetCity(transaction, return_value, [error], debug, Nothing)
    End Function

    Public Shared Function pr_s_GetCity(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetCity")
        ' Even with no inputs the return-value slot is registered so the procedure's status code
        ' can be read back afterward.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The @error parameter is added in the same order and with the same 4000-character size as
        ' in every other wrapper.
        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Same execute, copy-back and close steps as the methods above.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no caller transaction is involved and it is still
            ' open.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default-connection, non-transactional form for a procedure that takes no business input.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseAllowanceDesignation(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetCityWiseAllowanceDesignation(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form with no transaction.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseAllowanceDesignation(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetCityWiseAllowanceDesignation(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional form on the default connection.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseAllowanceDesignation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetCityWiseAllowanceDesignation(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Full form for pr_s_GetCityWiseAllowanceDesignation, built the same way as pr_s_GetCity, with
    ''' only the shared status and debug parameters.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseAllowanceDesignation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand = db.GetStoredProcCommand("pr_s_GetCityWiseAllowanceDesignation")
        ' Registers the return-value slot; as in every wrapper, the incoming return_value is only
        ' a placeholder.
        db.AddParameter(cmd, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        db.AddParameter(cmd, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        cmd.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(cmd, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If


        ' Runs inside the caller's transaction when one is given, otherwise on its own connection,
        ' then copies back non-NULL outputs.
        Try
            cmd.CommandTimeout = ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(cmd)
            Else
                ds = db.ExecuteDataSet(cmd, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(cmd, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(cmd, "@error")) Then
                [error] = db.GetParameterValue(cmd, "@error")
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default-connection, non-transactional form for pr_s_GetCityWiseDeductionDesignation, which
    ''' also takes no business input.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseDeductionDesignation(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetCityWiseDeductionDesignation(Nothing, return_value, [error], debug, Nothing)
    End Function
    ''' <summary>
    ''' Named-connection form with no transaction; a Nothing or empty name falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseDeductionDesignation(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet
        Return pr_s_GetCityWiseDeductionDesignation(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    ''' <summary>
    ''' Transactional form that passes Nothing for the connection name so the configured default is
    ''' used.
    ''' </summary>
    Public Shared Function pr_s_GetCityWiseDeductionDesignation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet
        Return pr_s_GetCityWiseDeductionDesignation(transaction, return_value, [error], debug, Nothing)
    End Function


End Class
