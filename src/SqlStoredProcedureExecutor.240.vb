' Runs a set of named stored procedures through the Enterprise Library Data Database abstraction
' and returns each result as a DataSet. Procedures are exposed as overload families. The shorter
' overloads supply a Nothing transaction and/or a Nothing connection string name and forward to
' the longest one, which does the work. That overload picks a Database, builds the stored
' procedure command, maps each Nullable argument to its value or DBNull, and runs the command
' either on its own or inside the caller's transaction. It then copies the return code and, where
' present, the @error text back through ByRef arguments, and closes the connection only when no
' transaction was supplied.
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

   
    ''' <summary>
    ''' Runs pr_x_GetSumEcsTypeAmount and returns its result sets. A Nothing transaction means the
    ''' call runs on its own connection; otherwise it joins the caller's transaction and connection.
    ''' An empty connectionStringName falls back to the configured default. The ByRef return_value
    ''' and [error] are overwritten only after the procedure has run and only with non-NULL outputs,
    ''' so on an exception they keep the caller's values.
    ''' </summary>
    Public Shared Function pr_x_GetSumEcsTypeAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_lotnumber As Nullable(Of Int32), ByVal p_trdate As Nullable(Of DateTime), ByVal p_transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats both Nothing and "" as "use the default", which is why the shorter
        ' overloads can simply pass Nothing here.
        If String.IsNullOrEmpty(connectionStringName) Then
            'ConnectionStringName is null or empty, then call the CreateDatabase api 
            'of DatabaseFactory using the ConnectionStringName of the ConfigManager class. 
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' GetStoredProcCommand sets the command type to stored procedure, so the name must match
        ' the database object exactly and the parameters below are bound by name, not by position.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSumEcsTypeAmount")
        ' A ReturnValue parameter is only read back after execution, so the incoming return_value
        ' has no effect on the call; it just gives the parameter an initial value.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An empty Nullable is sent as DBNull.Value so the procedure gets an explicit SQL NULL.
        ' For example, p_lotnumber = Nothing binds NULL, while p_lotnumber = 42 binds 42.
        If p_lotnumber.HasValue Then
            db.AddParameter(command, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lotnumber)
        Else
            db.AddParameter(command, "@p_LotNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same value-or-NULL mapping for the date; the DbType.DateTime binding carries the full
        ' date and time of the argument.
        If p_trdate.HasValue Then
            db.AddParameter(command, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_trdate)
        Else
            db.AddParameter(command, "@p_trDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same value-or-NULL mapping for the transaction type filter.
        If p_transactiontype.HasValue Then
            db.AddParameter(command, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiontype)
        Else
            db.AddParameter(command, "@p_transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is InputOutput: whatever the caller passes in [error] goes to the procedure, and
        ' the procedure's final value comes back and is read after execution.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size, otherwise the provider cannot
        ' size the returned text. With 4000, any error message longer than 4000 characters comes
        ' back cut to that length.
        command.Parameters("@error").Size = 4000
        ' An empty debug is sent as NULL, leaving the choice of debug behaviour to the procedure's
        ' own handling of NULL.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet

        Try
            ' The timeout is set just before execution so every overload path gets the same
            ' configured limit. DbCommand.CommandTimeout is in seconds, and 0 means wait without
            ' limit.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction, Enterprise Library opens and manages its own connection. With
            ' one, the command is enlisted on the transaction's connection so it sees and joins
            ' the caller's uncommitted work.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(command)
            Else
                retValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has fully consumed the results,
            ' because output parameters are populated only once the result stream is finished. A
            ' NULL return leaves the caller's return_value untouched rather than clearing it.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            ' If the procedure leaves @error NULL, [error] keeps what the caller passed in. So a
            ' caller that reuses the variable should reset it to Nothing first, or an old message
            ' may look like a new one.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return retValue
        Catch e As Exception
            ' Any failure in execution or output reading propagates to the caller after the
            ' Finally block runs, and the ByRef outputs are not updated.
            Throw e
        Finally
            ' The connection is closed only when this method owns it, that is when no transaction
            ' was given. A transaction's connection must stay open until its owner commits or
            ' rolls back. The Nothing and State checks keep the close from running on a command
            ' that never got a connection or whose connection is already closed.
            If (transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Simplest entry point: no transaction and the default connection string. Both are chosen by
    ''' passing Nothing to the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetSupplierDetails(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return SqlStoredProcedureExecutor.pr_x_GetSupplierDetails(DirectCast(Nothing, DbTransaction), return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Uses a named connection string but no transaction; an empty name still falls back to the
    ''' configured default in the full overload.
    ''' </summary>
    Public Shared Function pr_x_GetSupplierDetails(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Invoke the method with Connection String Property value 
        Return SqlStoredProcedureExecutor.pr_x_GetSupplierDetails(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the given transaction on the default connection string. A transaction that belongs to
    ''' a different database than the default would be inconsistent with the Database created there.
    ''' </summary>
    Public Shared Function pr_x_GetSupplierDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return pr_x_GetSupplierDetails(transaction, return_value, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Runs pr_x_GetSupplierDetails, which takes no filter arguments, only the error and debug
    ''' channels. Resolution of the Database, timeout, transaction handling and output copying
    ''' follow the same pattern as pr_x_GetSumEcsTypeAmount.
    ''' </summary>
    Public Shared Function pr_x_GetSupplierDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'ConnectionStringName is null or empty, then call the CreateDatabase api 
            'of DatabaseFactory using the ConnectionStringName of the ConfigManager class. 
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetSupplierDetails")
        ' As elsewhere, the incoming return_value is only an initial value; the real code is read
        ' back after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' This procedure names its parameters @Error and @Debug with capitals. The same spelling
        ' is used both when adding and when looking up the parameter, so any rename must change
        ' both places together.
        db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Caps the returned error text at 4000 characters, as for the other procedures.
        command.Parameters("@Error").Size = 4000
        ' An empty debug becomes NULL; a value such as True is sent as the boolean itself.
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet

        Try
            ' The same configured timeout applies whether or not a transaction is supplied.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' A Nothing transaction lets the library own the connection; otherwise the command
            ' joins the caller's transaction.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(command)
            Else
                retValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Only non-NULL output values replace the caller's variables, so a NULL return code
            ' leaves return_value as the caller set it.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            ' Reads the text back under the same @Error spelling used when the parameter was
            ' added.
            If Not IsDBNull(db.GetParameterValue(command, "@Error")) Then [error] = CType(db.GetParameterValue(command, "@Error"), String)

            Return retValue
        Catch e As Exception
            Throw e
        Finally
            ' Closes only a connection this method owns, that is when no transaction was given and
            ' the connection is still open.
            If (transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Default connection, no transaction; forwards the date and account head filters unchanged.
    ''' </summary>
    Public Shared Function pr_x_GetTitleVoucher(ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return SqlStoredProcedureExecutor.pr_x_GetTitleVoucher(DirectCast(Nothing, DbTransaction), return_value, p_transactiondate, p_accountheadid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection, no transaction; an empty name falls back to the default.
    ''' </summary>
    Public Shared Function pr_x_GetTitleVoucher(ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Invoke the method with Connection String Property value 
        Return SqlStoredProcedureExecutor.pr_x_GetTitleVoucher(DirectCast(Nothing, DbTransaction), return_value, p_transactiondate, p_accountheadid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction using the default connection string name.
    ''' </summary>
    Public Shared Function pr_x_GetTitleVoucher(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return pr_x_GetTitleVoucher(transaction, return_value, p_transactiondate, p_accountheadid, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Runs pr_x_GetTitleVoucher with a transaction date and an account head id. Either filter may
    ''' be empty and is then sent as NULL, so what the procedure does with a NULL filter decides the
    ''' result.
    ''' </summary>
    Public Shared Function pr_x_GetTitleVoucher(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_transactiondate As Nullable(Of DateTime), ByVal p_accountheadid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'ConnectionStringName is null or empty, then call the CreateDatabase api 
            'of DatabaseFactory using the ConnectionStringName of the ConfigManager class. 
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name; parameters are added by name below.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetTitleVoucher")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Value-or-NULL mapping. For example, p_transactiondate = Nothing binds NULL, and a given
        ' date binds that DateTime as is.
        If p_transactiondate.HasValue Then
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(command, "@p_transactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same mapping for the account head id.
        If p_accountheadid.HasValue Then
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountheadid)
        Else
            db.AddParameter(command, "@p_accountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The error channel is InputOutput and sized to 4000 characters on the next line.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' An empty debug is sent as NULL.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet

        Try
            ' Applies the configured command timeout before execution.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' Chooses between a library-owned connection and the caller's transaction connection.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(command)
            Else
                retValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Copies back only non-NULL outputs, after all result sets have been read.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return retValue
        Catch e As Exception
            Throw e
        Finally
            ' Closes the connection only when no transaction was supplied and it is still open.
            If (transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' No transaction, default connection string. This procedure has only a return code and no
    ''' error or debug parameters.
    ''' </summary>
    Public Shared Function pr_x_GetTrDescByMapping(ByRef return_value As Nullable(Of Int32)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return SqlStoredProcedureExecutor.pr_x_GetTrDescByMapping(DirectCast(Nothing, DbTransaction), return_value, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetTrDescByMapping(ByRef return_value As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        'Invoke the method with Connection String Property value 
        Return SqlStoredProcedureExecutor.pr_x_GetTrDescByMapping(DirectCast(Nothing, DbTransaction), return_value, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetTrDescByMapping(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return pr_x_GetTrDescByMapping(transaction, return_value, Nothing)

    End Function


    Public Shared Function pr_x_GetTrDescByMapping(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'ConnectionStringName is null or empty, then call the CreateDatabase api 
            'of DatabaseFactory using the ConnectionStringName of the ConfigManager class. 
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetTrDescByMapping")
        ' The incoming return_value has no effect on the call; it is replaced only by a non-NULL
        ' code after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        Dim retValue As DataSet

        Try
            ' The configured timeout applies here too.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' A Nothing transaction uses a connection the library manages; otherwise the command
            ' runs inside the caller's transaction.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(command)
            Else
                retValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Only the return code is copied back; a NULL code leaves the caller's value
            ' unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))

            Return retValue
        Catch e As Exception
            Throw e
        Finally
            ' Closes the connection only when this method owns it.
            If (transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' No transaction, default connection string; forwards the account and description ids.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionAllowOrNot(ByRef return_value As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal descriptionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return SqlStoredProcedureExecutor.pr_x_GetTransactionAllowOrNot(DirectCast(Nothing, DbTransaction), return_value, accountid, descriptionid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionAllowOrNot(ByRef return_value As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal descriptionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Invoke the method with Connection String Property value 
        Return SqlStoredProcedureExecutor.pr_x_GetTransactionAllowOrNot(DirectCast(Nothing, DbTransaction), return_value, accountid, descriptionid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionAllowOrNot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal descriptionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return pr_x_GetTransactionAllowOrNot(transaction, return_value, accountid, descriptionid, [error], debug, Nothing)

    End Function


    Public Shared Function pr_x_GetTransactionAllowOrNot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal descriptionid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'ConnectionStringName is null or empty, then call the CreateDatabase api 
            'of DatabaseFactory using the ConnectionStringName of the ConfigManager class. 
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameters below are matched to the procedure by name.
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetTransactionAllowOrNot")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Value-or-NULL mapping. For example, accountid = 7 binds 7, and accountid = Nothing binds
        ' NULL.
        If accountid.HasValue Then
            db.AddParameter(command, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, accountid)
        Else
            db.AddParameter(command, "@accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same mapping for descriptionid.
        If descriptionid.HasValue Then
            db.AddParameter(command, "@descriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, descriptionid)
        Else
            db.AddParameter(command, "@descriptionId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' Error text travels both ways and is capped at 4000 characters by the next line.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' An empty debug is sent as NULL.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet

        Try
            ' Sets the configured timeout before running.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' The transaction decides who owns the connection.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(command)
            Else
                retValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Non-NULL outputs replace the caller's values. On an exception neither line runs, so
            ' the caller's values stay as they were.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return retValue
        Catch e As Exception
            Throw e
        Finally
            ' Closes only a connection opened for this call without a transaction.
            If (transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' No transaction, default connection string; this procedure takes no filters.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return SqlStoredProcedureExecutor.pr_x_GetTransactionList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionList(ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Invoke the method with Connection String Property value 
        Return SqlStoredProcedureExecutor.pr_x_GetTransactionList(DirectCast(Nothing, DbTransaction), return_value, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction using the default connection string.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return pr_x_GetTransactionList(transaction, return_value, [error], debug, Nothing)

    End Function


    ''' <summary>
    ''' Runs pr_x_GetTransactionList, which takes only the error and debug channels. It follows the
    ''' same execution, output-copying and connection-closing steps as the other full overloads.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            'ConnectionStringName is null or empty, then call the CreateDatabase api 
            'of DatabaseFactory using the ConnectionStringName of the ConfigManager class. 
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_GetTransactionList")
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The lookup on the next line uses the same lower-case @error spelling as this Add, so any
        ' rename must change both places together.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        ' Debug is bound as @Debug with a capital D, unlike the lower-case @error; the names must
        ' match the procedure's declared parameters.
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Dim retValue As DataSet

        Try
            ' Sets the configured timeout before running.
            command.CommandTimeout = ConfigManager.CommandTimeOut
            ' No transaction means a library-managed connection; otherwise the caller's
            ' transaction is used.
            If transaction Is Nothing Then
                retValue = db.ExecuteDataSet(command)
            Else
                retValue = db.ExecuteDataSet(command, transaction)
            End If

            ' Output values are copied only when non-NULL and only after the results are fully
            ' read.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), Nullable(Of Int32))
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then [error] = CType(db.GetParameterValue(command, "@error"), String)

            Return retValue
        Catch e As Exception
            Throw e
        Finally
            ' Closes only a connection this method owns.
            If (transaction Is Nothing AndAlso Not command.Connection Is Nothing AndAlso command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' No transaction, default connection string. Forwards the lot id, transaction id, entered-by
    ''' id and unpass flag, each of which may be empty.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionsInALot(ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByVal p_clearingtransactionid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_unpassflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return SqlStoredProcedureExecutor.pr_x_GetTransactionsInALot(DirectCast(Nothing, DbTransaction), return_value, p_clearinglotid, p_clearingtransactionid, p_enteredby, p_unpassflag, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Named connection string, no transaction; the filter arguments are passed through unchanged.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionsInALot(ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByVal p_clearingtransactionid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_unpassflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        'Invoke the method with Connection String Property value 
        Return SqlStoredProcedureExecutor.pr_x_GetTransactionsInALot(DirectCast(Nothing, DbTransaction), return_value, p_clearinglotid, p_clearingtransactionid, p_enteredby, p_unpassflag, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Joins the caller's transaction and passes Nothing as the connection string name, so the
    ''' default configured connection is used.
    ''' </summary>
    Public Shared Function pr_x_GetTransactionsInALot(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_clearinglotid As Nullable(Of Int32), ByVal p_clearingtransactionid As Nullable(Of Int32), ByVal p_enteredby As Nullable(Of Int32), ByVal p_unpassflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        'Invoke the method with connection string property value by passing null
        Return pr_x_GetTransactionsInALot(transaction, return_value, p_clearinglotid, p_clearingtransactionid, p_enteredby, p_unpassflag, [error], debug, Nothing)

    End Function

End Class
