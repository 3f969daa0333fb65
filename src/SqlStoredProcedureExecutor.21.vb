' Wraps named stored procedures as shared functions. Each one builds a DbCommand through
' Enterprise Library's Database, runs it into a DataSet, and copies the return code and any @error
' output back through ByRef arguments. Most procedures come as a family of overloads: the shorter
' ones fill in Nothing for the transaction, the connection string name or both, and forward to the
' longest overload, which does the work. That full overload picks the database, maps every Nothing
' input to DBNull, applies the configured command timeout, and runs the command either on its own
' connection or on the caller's transaction. The only shared settings read are ConfigManager's
' connection string name and command timeout.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor

    Public Shared Function Pr_x_pmiBatchRemoveEDL(transaction As DbTransaction, ByRef return_value As Int32?, p_pmibatchid As Int32?, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        ' Both Nothing and an empty name fall back to ConfigManager.ConnectionStringName. Any
        ' other name is handed to DatabaseFactory as given, which resolves it from the
        ' application's connection string configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_pmiBatchRemoveEDL")
        ' Declared with ReturnValue direction so it receives the procedure's integer RETURN
        ' status. The caller's return_value variable is updated from it after execution rather
        ' than being meaningful as an input.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing argument becomes DBNull.Value so the procedure receives an explicit SQL NULL
        ' rather than an unset parameter. The same Nothing-to-DBNull mapping is applied to each
        ' Input parameter in this class.
        If (p_pmibatchid Is Nothing) Then
            db.AddParameter(command, "@p_PMIBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_PMIBatchId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_pmibatchid)
        End If
        If (debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            ' The timeout comes from configuration and is the same for every wrapper in this
            ' class. It is assigned before either execution path, so it covers both the standalone
            ' and the transactional call.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' With no transaction, the Database object opens a connection for this call. With one,
            ' the command runs on the transaction's connection, so its work commits or rolls back
            ' together with the caller's other statements.
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' Return and output values are read only after ExecuteDataSet has filled the DataSet,
            ' once the result sets have been consumed and the values are populated. If the return
            ' comes back as DBNull, return_value keeps whatever the caller passed in.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast((db.GetParameterValue(command, "@RETURN_VALUE")), Int32?)
            End If

            Return results

        Catch _exception As Exception
            Throw _exception
        Finally
            ' Closes the connection only when no transaction was supplied, because a transaction's
            ' connection belongs to the caller and must stay open until it commits or rolls back.
            ' The Nothing and state checks keep Close from running when the command holds no open
            ' connection.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    Public Shared Function Pr_x_r_GetAccountHeadwiseReport(ByRef return_value As Int32?, p_transactiondate As DateTime?, p_batchno As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetAccountHeadwiseReport(Nothing, return_value, p_transactiondate, p_batchno, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Same as the previous overload, except the caller names the connection string. Nothing or an
    ''' empty name still resolves to the configured default in the full overload.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAccountHeadwiseReport(ByRef return_value As Int32?, p_transactiondate As DateTime?, p_batchno As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Return Pr_x_r_GetAccountHeadwiseReport(Nothing, return_value, p_transactiondate, p_batchno, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection. The full overload leaves
    ''' that connection open, so committing and closing remain the caller's job.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAccountHeadwiseReport(transaction As DbTransaction, ByRef return_value As Int32?, p_transactiondate As DateTime?, p_batchno As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetAccountHeadwiseReport(transaction, return_value, p_transactiondate, p_batchno, [error], debug, Nothing)

    End Function

    Public Shared Function Pr_x_r_GetAccountHeadwiseReport(transaction As DbTransaction, ByRef return_value As Int32?, p_transactiondate As DateTime?, p_batchno As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetAccountHeadwiseReport")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_transactiondate Is Nothing) Then
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        End If
        If (p_batchno Is Nothing) Then
            db.AddParameter(command, "@p_BatchNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_BatchNo", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_batchno)
        End If
        ' InputOutput direction: the caller's current [error] text is sent in and replaced
        ' afterwards. Unlike the Input parameters, it is not mapped to DBNull first, so whatever
        ' the variable holds is passed as is.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Variable-length output parameters need an explicit Size so the provider can hold the
        ' returned value. 4000 bounds how much error text can come back to the caller.
        command.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast((db.GetParameterValue(command, "@RETURN_VALUE")), Int32?)
            End If
            ' When the procedure leaves @error NULL, [error] keeps the value it had on entry. A
            ' caller that inspects it afterwards should therefore set it to a known value before
            ' the call.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results

        Catch _exception As Exception
            Throw _exception
        Finally
            ' Same ownership rule as the other wrappers: the connection is closed only for calls
            ' made without a caller-supplied transaction.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default connection, no transaction. Forwards Nothing for both to the full overload with the
    ''' same date, shares, error and debug arguments.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAdvSharesAndDebentures(ByRef return_value As Int32?, p_date As DateTime?, shares As String, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetAdvSharesAndDebentures(Nothing, return_value, p_date, shares, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Lets the caller pick the connection string while still running without a transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAdvSharesAndDebentures(ByRef return_value As Int32?, p_date As DateTime?, shares As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Return Pr_x_r_GetAdvSharesAndDebentures(Nothing, return_value, p_date, shares, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs on the caller's transaction using the default connection string name.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAdvSharesAndDebentures(transaction As DbTransaction, ByRef return_value As Int32?, p_date As DateTime?, shares As String, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetAdvSharesAndDebentures(transaction, return_value, p_date, shares, [error], debug, Nothing)

    End Function

    Public Shared Function Pr_x_r_GetAdvSharesAndDebentures(transaction As DbTransaction, ByRef return_value As Int32?, p_date As DateTime?, shares As String, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetAdvSharesAndDebentures")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If (p_date Is Nothing) Then
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        End If
        ' shares is a reference-type String, so only Nothing is mapped to DBNull. An empty string
        ' is sent as an empty value, not as NULL.
        If (shares Is Nothing) Then
            db.AddParameter(command, "@shares", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@shares", DbType.String, ParameterDirection.Input, "", DataRowVersion.Current, shares)
        End If
        ' Set after both branches so the size applies whether the value is NULL or text. It
        ' declares the parameter with a length of 128 characters.
        command.Parameters("@shares").Size = 128
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        ' The execution and read-back steps match the other wrappers. The only difference is which
        ' parameters the procedure receives.
        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast((db.GetParameterValue(command, "@RETURN_VALUE")), Int32?)
            End If
            ' The error text is copied back only when the procedure sets a non-null value, using
            ' CType to convert the returned object to String.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results

        Catch _exception As Exception
            Throw _exception
        Finally
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default connection, no transaction. Forwards to the full overload with the single date
    ''' filter, error text and debug flag.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAdvanceAgainstDeposit(ByRef return_value As Int32?, p_date As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetAdvanceAgainstDeposit(Nothing, return_value, p_date, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAdvanceAgainstDeposit(ByRef return_value As Int32?, p_date As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Return Pr_x_r_GetAdvanceAgainstDeposit(Nothing, return_value, p_date, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function Pr_x_r_GetAdvanceAgainstDeposit(transaction As DbTransaction, ByRef return_value As Int32?, p_date As DateTime?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetAdvanceAgainstDeposit(transaction, return_value, p_date, [error], debug, Nothing)

    End Function

    Public Shared Function Pr_x_r_GetAdvanceAgainstDeposit(transaction As DbTransaction, ByRef return_value As Int32?, p_date As DateTime?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetAdvanceAgainstDeposit")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing sends NULL for the date, and this wrapper applies no default of its own. How a
        ' NULL date is treated is left entirely to the procedure.
        If (p_date Is Nothing) Then
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_Date", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_date)
        End If
        ' Same InputOutput @error handling as the other report wrappers: the caller's text goes in
        ' unchanged and the procedure's value replaces it afterwards.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast((db.GetParameterValue(command, "@RETURN_VALUE")), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results

        Catch _exception As Exception
            Throw _exception
        Finally
            ' Transactional calls skip this close, so the caller's connection remains usable for
            ' further commands in the same transaction.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    Public Shared Function Pr_x_r_GetBankAccountCashbook(ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetBankAccountCashbook(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankAccountCashbook(ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Return Pr_x_r_GetBankAccountCashbook(Nothing, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankAccountCashbook(transaction As DbTransaction, ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetBankAccountCashbook(transaction, return_value, p_fromdate, p_todate, p_orgelementid, [error], debug, Nothing)

    End Function

    Public Shared Function Pr_x_r_GetBankAccountCashbook(transaction As DbTransaction, ByRef return_value As Int32?, p_fromdate As DateTime?, p_todate As DateTime?, p_orgelementid As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetBankAccountCashbook")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The range is passed as two independent nullable bounds. Nothing here checks that
        ' p_fromdate is not after p_todate, so any ordering rule is left to the procedure.
        If (p_fromdate Is Nothing) Then
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_FromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        End If
        If (p_todate Is Nothing) Then
            db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_ToDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        End If
        ' A Nothing id sends NULL. The value is passed through as an Int32 with no range check, so
        ' zero or negative ids reach the procedure unchanged.
        If (p_orgelementid Is Nothing) Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        End If
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If (debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            ' Reads the return code before @error; each read calls GetParameterValue twice, once
            ' for the DBNull test and once for the copy.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast((db.GetParameterValue(command, "@RETURN_VALUE")), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results

        Catch _exception As Exception
            Throw _exception
        Finally
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    Public Shared Function Pr_x_r_GetBankEmployeesList(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetBankEmployeesList(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankEmployeesList(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Return Pr_x_r_GetBankEmployeesList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Caller's transaction on the default connection string.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankEmployeesList(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetBankEmployeesList(transaction, return_value, [error], debug, Nothing)

    End Function

    Public Shared Function Pr_x_r_GetBankEmployeesList(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("Pr_x_r_GetBankEmployeesList")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' The debug flag is the only Input parameter here and gets the usual Nothing-to-DBNull
        ' mapping.
        If (debug Is Nothing) Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        End If

        Try
            command.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If (transaction Is Nothing) Then
                results = db.ExecuteDataSet(command)
            Else
                results = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = DirectCast((db.GetParameterValue(command, "@RETURN_VALUE")), Int32?)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = CType(db.GetParameterValue(command, "@error"), String)
            End If

            Return results

        Catch _exception As Exception
            Throw _exception
        Finally
            ' Without a transaction the connection is closed here, even if reading the output
            ' values threw.
            If transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Default connection, no transaction. Forwards Nothing for both to the five-argument overload.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankNominalMembersList(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetBankNominalMembersList(Nothing, return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction. Forwards the name unchanged to the five-argument
    ''' overload.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankNominalMembersList(ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?, connectionStringName As String) As DataSet

        Return Pr_x_r_GetBankNominalMembersList(Nothing, return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Runs on the caller's transaction. Forwards Nothing as the connection string name, so the
    ''' default configured connection is used.
    ''' </summary>
    Public Shared Function Pr_x_r_GetBankNominalMembersList(transaction As DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, debug As Boolean?) As DataSet

        Return Pr_x_r_GetBankNominalMembersList(transaction, return_value, [error], debug, Nothing)

    End Function

End Class
