' Wraps SQL Server stored procedures so that each one can be called as a shared method that
' returns a DataSet. Every full overload follows the same steps. It resolves a Database from a
' connection-string name, builds a stored-procedure command, adds the return-value, optional
' input, @error and @Debug parameters, and executes the command, inside the caller's transaction
' when one is given. After that it copies any non-null output values back through the ByRef
' arguments. The shorter overloads only fill in Nothing for the transaction or the
' connection-string name and forward to the full overload.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data


Partial Public Class SqlStoredProcedureExecutor

    #Region " pr_l_getCategoryIssue"

    
    Public Shared Function pr_l_getCategoryIssue(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' A Nothing name and an empty name both fall back to the configured default connection
        ' string. So "" and Nothing behave the same, and only a non-empty name selects another
        ' entry.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getCategoryIssue")

        ' The argument passed here is not sent to the server because the direction is ReturnValue.
        ' The parameter exists only so that the RETURN code can be read after execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error is sent in with the caller's current text and read back out. A caller that passes
        ' Nothing gets back whatever the procedure assigns, or keeps Nothing if the procedure
        ' leaves it NULL.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' An InputOutput string parameter needs an explicit size so the provider can reserve room
        ' for the returned text. Messages longer than 4000 characters are cut to that length.
        dbCommand.Parameters("@error").Size = 4000

        ' If debug has no value, DBNull is sent explicitly, so the procedure receives NULL rather
        ' than its own declared default for @Debug. For example, debug = True is sent as 1 and
        ' Nothing is sent as NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and applies to the whole ExecuteDataSet call,
            ' including reading every result set.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' With no transaction, ExecuteDataSet opens and closes a connection of its own. With a
            ' transaction, the command runs on that transaction's connection, so it sees the
            ' transaction's uncommitted work.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has consumed all result sets,
            ' because before that the parameters still hold their input values. A DBNull return
            ' code leaves the caller's return_value unchanged instead of setting it to Nothing.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            ' The same rule applies to @error: if the procedure sets @error to 'not found',
            ' [error] becomes that text, and if it sets NULL the caller's original string is kept.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            ' Runs on success and on failure. The connection is closed only when no transaction
            ' was given, because a caller's transaction connection must stay open for later
            ' commands and the final commit or rollback.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getCategoryRenewal"

    
    ''' <summary>
    ''' This is the simplest form: it uses no transaction and the default connection string, and
    ''' forwards to the full overload.
    ''' </summary>
    Public Shared Function pr_l_getCategoryRenewal(ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getCategoryRenewal(Nothing, return_value, p_employeeid, [error], debug, Nothing)
    End Function

    
    ''' <summary>
    ''' Takes a named connection string but no transaction. An empty name still resolves to the
    ''' default.
    ''' </summary>
    Public Shared Function pr_l_getCategoryRenewal(ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getCategoryRenewal(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
    End Function

    
    ''' <summary>
    ''' Runs inside the caller's transaction on the default connection string. The caller keeps
    ''' ownership of the transaction and its connection.
    ''' </summary>
    Public Shared Function pr_l_getCategoryRenewal(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getCategoryRenewal(transaction, return_value, p_employeeid, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getCategoryRenewal(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        ' The connection string is resolved again on each call, so no Database instance is cached
        ' between calls.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getCategoryRenewal")

        ' The return-value parameter is added first, in the same order as in the other procedures.
        ' Parameters are still matched by name, as the later GetParameterValue lookups show.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A missing employee id is sent as NULL. For example, p_employeeid = 42 sends 42, and
        ' Nothing sends NULL, which the procedure may read as no filter.
        If p_employeeid.HasValue Then
            db.AddParameter(dbCommand, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' @error is declared after @p_EmployeeId. A string of up to 4000 characters can come back
        ' through it.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' The transaction choice decides who owns the connection. Passing a transaction whose
            ' connection belongs to another database would fail inside ExecuteDataSet and reach
            ' the caller as an exception.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' GetParameterValue is called twice, once for the DBNull test and once for the copy.
            ' Both calls read the same value that is already stored on the command.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            ' CStr turns the returned object into a String only after the DBNull check, so a NULL
            ' result never reaches the conversion.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            ' If ExecuteDataSet throws, the exception is rethrown. The ByRef arguments then keep
            ' their input values, because the copy-back steps never ran.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getCategoryReturn"

    
    ''' <summary>
    ''' Default connection, no transaction: forwards to the full pr_l_getCategoryReturn overload.
    ''' </summary>
    Public Shared Function pr_l_getCategoryReturn(ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getCategoryReturn(Nothing, return_value, p_employeeid, [error], debug, Nothing)
    End Function

    
    ''' <summary>
    ''' Named connection, no transaction. This suits callers that read from a non-default database
    ''' without joining any unit of work.
    ''' </summary>
    Public Shared Function pr_l_getCategoryReturn(ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getCategoryReturn(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
    End Function

    
    ''' <summary>
    ''' Transactional call on the default connection string, forwarded with Nothing as the name.
    ''' </summary>
    Public Shared Function pr_l_getCategoryReturn(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getCategoryReturn(transaction, return_value, p_employeeid, [error], debug, Nothing)
    End Function

    
    ''' <summary>
    ''' Calls pr_l_getCategoryReturn with the same optional employee filter as
    ''' pr_l_getCategoryRenewal, and builds the same parameter set under a different procedure name.
    ''' </summary>
    Public Shared Function pr_l_getCategoryReturn(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getCategoryReturn")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The name is sent as @p_EmployeeId, with that casing. Any rename on the server side must
        ' be matched here and in the other procedures that take this id.
        If p_employeeid.HasValue Then
            db.AddParameter(dbCommand, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        ' The caller's [error] value is sent as input as well, so a stale message from an earlier
        ' call reaches the procedure unless the caller clears it first.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' A procedure that ends with RETURN 0 sets return_value to 0. A procedure that raises
            ' an error before returning leaves return_value unchanged, because the exception skips
            ' this step.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            ' Closing happens in Finally so that a failed call without a transaction does not
            ' leave a connection open.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getEmployeeExtention"

    
    ''' <summary>
    ''' Takes no filter arguments. Forwards with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_l_getEmployeeExtention(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeExtention(Nothing, return_value, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeExtention(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getEmployeeExtention(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    
    Public Shared Function pr_l_getEmployeeExtention(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeExtention(transaction, return_value, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeExtention(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getEmployeeExtention")

        ' Only three parameters are added. If the procedure on the server declares further
        ' parameters without defaults, the call fails when it runs.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Both paths return a new DataSet filled by the library, so the caller owns the result
            ' and can change it freely.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' return_value is a Nullable(Of Int32), so the boxed Int32 from the parameter is
            ' converted on assignment. The code assumes the RETURN code is always an integer.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            ' The connection is left open for transactional calls. Commit or rollback, and
            ' disposal of the transaction's connection, remain the caller's job.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getEmployeeIssue"

    
    ''' <summary>
    ''' Filters by an optional organisational element id. Default connection, no transaction.
    ''' </summary>
    Public Shared Function pr_l_getEmployeeIssue(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeIssue(Nothing, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeIssue(ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getEmployeeIssue(Nothing, return_value, p_orgelementid, [error], debug, connectionStringName)
    End Function

    
    Public Shared Function pr_l_getEmployeeIssue(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeIssue(transaction, return_value, p_orgelementid, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeIssue(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), p_orgelementid As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getEmployeeIssue")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' When p_orgelementid has a value it is passed through unchanged, for example 7 is sent as
        ' 7. Nothing becomes NULL.
        If p_orgelementid.HasValue Then
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(dbCommand, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                ' Because @error is AnsiString, the text travels as non-Unicode varchar data.
                ' Characters outside the server's code page may not survive the round trip.
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            ' This check follows the same ownership rule as in the other procedures: only a
            ' connection opened without a caller's transaction is closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getEmployeeRenewal"

    
    ''' <summary>
    ''' No-argument form apart from the ByRef outputs and debug. Forwards to the full
    ''' pr_l_getEmployeeRenewal overload.
    ''' </summary>
    Public Shared Function pr_l_getEmployeeRenewal(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeRenewal(Nothing, return_value, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeRenewal(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getEmployeeRenewal(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    
    Public Shared Function pr_l_getEmployeeRenewal(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeRenewal(transaction, return_value, [error], debug, Nothing)
    End Function

    
    ''' <summary>
    ''' Calls pr_l_getEmployeeRenewal with no filter parameters. It binds the same three parameters
    ''' as pr_l_getEmployeeExtention.
    ''' </summary>
    Public Shared Function pr_l_getEmployeeRenewal(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getEmployeeRenewal")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            ' Without a transaction, each call gets a separate connection, so two calls in a row
            ' can see data committed between them.
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            ' [error] is overwritten only when the procedure supplies a non-null value, so the
            ' caller should check the return code as well as the text.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getEmployeeReturn"

    
    ''' <summary>
    ''' No-argument form that forwards to the full pr_l_getEmployeeReturn overload with default
    ''' settings.
    ''' </summary>
    Public Shared Function pr_l_getEmployeeReturn(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeReturn(Nothing, return_value, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeReturn(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getEmployeeReturn(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    
    Public Shared Function pr_l_getEmployeeReturn(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getEmployeeReturn(transaction, return_value, [error], debug, Nothing)
    End Function

    
    Public Shared Function pr_l_getEmployeeReturn(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getEmployeeReturn")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim results As DataSet
            If transaction Is Nothing Then
                results = db.ExecuteDataSet(dbCommand)
            Else
                results = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return code is copied only after the result sets have been read. It is left as
            ' is if the server returns NULL for it.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = (db.GetParameterValue(dbCommand, "@RETURN_VALUE"))
            End If
            
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return results
        Catch e As Exception
            Throw e
        Finally
            ' The Finally block runs after the Return statement has chosen its result, so the
            ' caller receives the DataSet even though the connection is closed here.
            If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
         
    End Function 

    #End Region
    #Region " pr_l_getInventoryStockSummary"

    
    ''' <summary>
    ''' Forwards to the pr_l_getInventoryStockSummary overload that takes a transaction and a
    ''' connection-string name, passing Nothing for both so the default connection string is used
    ''' without a transaction.
    ''' </summary>
    Public Shared Function pr_l_getInventoryStockSummary(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getInventoryStockSummary(Nothing, return_value, [error], debug, Nothing)
    End Function

    
    ''' <summary>
    ''' Passes the caller's connection-string name and no transaction. Nothing or "" still means the
    ''' default configured connection.
    ''' </summary>
    Public Shared Function pr_l_getInventoryStockSummary(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean), connectionStringName As String) As DataSet
        Return pr_l_getInventoryStockSummary(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    
    ''' <summary>
    ''' Passes the caller's transaction and Nothing for the name. The procedure then runs on the
    ''' transaction's connection, and that connection stays open for the caller.
    ''' </summary>
    Public Shared Function pr_l_getInventoryStockSummary(transaction As DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, debug As System.Nullable(Of Boolean)) As DataSet
        Return pr_l_getInventoryStockSummary(transaction, return_value, [error], debug, Nothing)
    End Function


    #End Region

End Class 
