' Each region wraps one SQL stored procedure as Shared functions that return the procedure's
' result sets as a DataSet. The shorter overloads only fill in a Nothing transaction and/or a
' Nothing connection string name and pass everything else through unchanged to the fullest
' overload in the same region. The full overload picks the Database, builds the command with a
' return-value slot, any procedure inputs, the in/out @error text and the @Debug flag, then runs
' ExecuteDataSet either standalone or inside the caller's transaction. After a successful run it
' copies the return status and error text back through the ByRef arguments. The only values shared
' between calls are the ConfigManager settings for the default connection string name and the
' command timeout.
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data


Imports System.Data.Common
Imports System.Data.SqlClient
Partial Public Class SqlStoredProcedureExecutor

#Region "pr_l_getLibraryCard"

    ''' <summary>
    ''' Runs pr_l_getLibraryCard, which takes no inputs of its own. Pass Nothing for transaction to
    ''' run on a connection this call opens and closes. Pass Nothing or "" for connectionStringName
    ''' to use the configured default. return_value and error change only after a successful run,
    ''' and only when the procedure hands back a non-NULL value.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCard(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        ' IsNullOrEmpty treats Nothing and "" the same, so both fall back to
        ' ConfigManager.ConnectionStringName. Any other text is used as the name of a configured
        ' connection string entry.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is created as a stored-procedure call, so each parameter added below must
        ' carry a name the procedure declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getLibraryCard")
        ' With ReturnValue direction, the incoming return_value is not sent to the server. The
        ' parameter only reserves the slot that the procedure's RETURN status fills after
        ' execution.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' InputOutput means the caller's current error text goes in and the procedure's final text
        ' comes back in the same parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Fixing the size at 4000 means the returned message is not limited to the length of the
        ' text passed in. Text longer than 4000 characters comes back cut at that length.
        dbCommand.Parameters("@error").Size = 4000
        ' A Nothing debug is sent as DBNull.Value, so the procedure receives an explicit SQL NULL
        ' instead of a parameter with no value.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is set before the branch below, so it applies whether or not a
            ' transaction is supplied.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Without a transaction, the Database object runs the command on its own connection.
            ' With one, the command runs on the transaction's connection, so its effects commit or
            ' roll back together with the caller's other work.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The output values are read only after ExecuteDataSet has consumed every result set,
            ' because the server fills return and output parameters after the results. A DBNull
            ' leaves the caller's return_value as it was passed in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' Worked case: the caller passes error = "" and the procedure leaves @error NULL, so
            ' error stays "". If the procedure sets it to "not found", error becomes "not found".
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return result


        Catch ex As Exception
            ' The exception goes back to the caller. Because the copy-back steps above are
            ' skipped, return_value and error keep the values the caller passed in.
            Throw ex
        Finally
            ' The Finally block runs on success and on failure. The connection is closed only when
            ' this call ran without a transaction. A transaction's connection has to stay open
            ' until the caller commits or rolls back.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region " pr_l_getLibraryCardDetails "

    ''' <summary>
    ''' This is the simplest form: it runs on the default connection string, outside any
    ''' transaction, with the given employee id.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCardDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        ' The typed Nothing selects the no-transaction path in the full overload. The trailing
        ' Nothing selects the default connection string name.
        Dim result As DataSet = pr_l_getLibraryCardDetails(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_employeeid, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' Same as the four-argument form, but connectionStringName picks the database. Nothing or ""
    ''' still falls back to the configured default.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCardDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim result As DataSet = pr_l_getLibraryCardDetails(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_employeeid, [error], debug, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' The Database is still resolved from the default name, but execution goes through the
    ''' supplied transaction's connection, so that transaction must be open and usable.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCardDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getLibraryCardDetails(transaction, return_value, p_employeeid, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' Builds and runs pr_l_getLibraryCardDetails. It follows the same steps as
    ''' pr_l_getLibraryCard, with one extra nullable input for the employee id.
    ''' </summary>
    Public Shared Function pr_l_getLibraryCardDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_employeeid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure name here must match the one in the region heading. A mismatch would fail
        ' only when the command is executed.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getLibraryCardDetails")
        ' This is only a return-status slot. The incoming return_value is ignored on the way in.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_employeeid = 42 sends 42. Nothing sends DBNull.Value, so @p_employeeId arrives as SQL
        ' NULL rather than being left without a value.
        If p_employeeid.HasValue Then
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_employeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The server binds stored-procedure parameters by name, so the position of @error among
        ' the parameters does not matter. Its name does.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Setting the 4000 size after AddParameter overrides the size that would otherwise follow
        ' from the incoming error text.
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout comes from ConfigManager on every call, so changing that setting affects
            ' every procedure wrapper in this class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' A Nothing transaction means this call owns the connection, and that connection is
            ' released in Finally.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The ByRef arguments are updated only once execution has finished without an
            ' exception.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return result


        Catch ex As Exception
            ' Any database or parameter failure propagates to the caller, and the ByRef arguments
            ' keep their incoming values.
            Throw ex
        Finally
            ' This is skipped when a transaction was supplied, so the caller's connection stays
            ' open for its commit or rollback.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "pr_l_getListOfBooks"

    ''' <summary>
    ''' Lists books on the default connection, outside any transaction. There are no
    ''' procedure-specific inputs.
    ''' </summary>
    Public Shared Function pr_l_getListOfBooks(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getListOfBooks(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' Lets the caller choose the connection string by name, with no transaction.
    ''' </summary>
    Public Shared Function pr_l_getListOfBooks(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim result As DataSet = pr_l_getListOfBooks(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction while still resolving the Database from the default
    ''' connection string name.
    ''' </summary>
    Public Shared Function pr_l_getListOfBooks(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getListOfBooks(transaction, return_value, [error], debug, Nothing)
        Return result

    End Function

    Public Shared Function pr_l_getListOfBooks(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command text is the procedure name only. No inline SQL is built here, so none of the
        ' argument values become part of the command text.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getListOfBooks")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Capped at 4000 characters, matching the other wrappers in this class.
        dbCommand.Parameters("@error").Size = 4000
        ' debug = True or False is sent as is. Nothing is sent as SQL NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            ' Choosing between the two ExecuteDataSet forms decides who owns the connection: this
            ' call, or the caller's transaction.
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' If the server reports no return value, return_value keeps whatever the caller passed
            ' in.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            ' CStr turns the parameter's object value into the ByRef string. It is reached only
            ' when the value is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return result


        Catch ex As Exception
            Throw ex
        Finally
            ' The Nothing check on the command's connection guards the Close call when no
            ' connection is attached to the command.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region " pr_l_getListOfBooksDetails "

    ''' <summary>
    ''' Fetches book details filtered by a nullable category id, using the default connection and no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_l_getListOfBooksDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getListOfBooksDetails(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_categoryid, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' Uses the named connection string with no transaction. Nothing or "" falls back to the
    ''' configured default.
    ''' </summary>
    Public Shared Function pr_l_getListOfBooksDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim result As DataSet = pr_l_getListOfBooksDetails(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_categoryid, [error], debug, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Runs inside the given transaction, against the default connection string name.
    ''' </summary>
    Public Shared Function pr_l_getListOfBooksDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getListOfBooksDetails(transaction, return_value, p_categoryid, [error], debug, Nothing)
        Return result

    End Function

    Public Shared Function pr_l_getListOfBooksDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The parameters added next must match the names declared by pr_l_getListOfBooksDetails.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getListOfBooksDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' p_categoryid = 7 sends 7. Nothing sends SQL NULL through DBNull.Value.
        If p_categoryid.HasValue Then
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
        Else
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The caller's current error text is sent as the input half of this InputOutput parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The timeout is applied just before execution, after all parameters have been added.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The return value is copied back only when it is not DBNull.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return result


        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only on the no-transaction path. Within a transaction the
            ' caller stays responsible for the connection.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "pr_l_getOverdueList"

    ''' <summary>
    ''' Gets the overdue list on the default connection, outside any transaction.
    ''' </summary>
    Public Shared Function pr_l_getOverdueList(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getOverdueList(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' Uses the given connection string name with no transaction.
    ''' </summary>
    Public Shared Function pr_l_getOverdueList(ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim result As DataSet = pr_l_getOverdueList(CType(Nothing, System.Data.Common.DbTransaction), return_value, [error], debug, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Runs inside the caller's transaction, using the default connection string name.
    ''' </summary>
    Public Shared Function pr_l_getOverdueList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getOverdueList(transaction, return_value, [error], debug, Nothing)
        Return result

    End Function

    Public Shared Function pr_l_getOverdueList(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The command is bound to the procedure name. Its parameters follow.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getOverdueList")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' CommandTimeout comes from ConfigManager and is set before either execution branch
            ' runs.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Reading the parameters only after ExecuteDataSet guarantees that all result sets
            ' have been consumed.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return result


        Catch ex As Exception
            Throw ex
        Finally
            ' Finally runs even when execution throws, so a connection this call opened does not
            ' stay open after an error.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region " pr_l_getOverdueListDetails "

    ''' <summary>
    ''' Gets the overdue details for a nullable category id on the default connection, with no
    ''' transaction.
    ''' </summary>
    Public Shared Function pr_l_getOverdueListDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getOverdueListDetails(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_categoryid, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' The connection string name is chosen by the caller. No transaction is used.
    ''' </summary>
    Public Shared Function pr_l_getOverdueListDetails(ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim result As DataSet = pr_l_getOverdueListDetails(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_categoryid, [error], debug, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Joins the caller's transaction and resolves the Database from the default connection string
    ''' name.
    ''' </summary>
    Public Shared Function pr_l_getOverdueListDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getOverdueListDetails(transaction, return_value, p_categoryid, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' The full overload for pr_l_getOverdueListDetails. It matches pr_l_getListOfBooksDetails
    ''' except for the procedure it calls.
    ''' </summary>
    Public Shared Function pr_l_getOverdueListDetails(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_categoryid As System.Nullable(Of Int32), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' The procedure is addressed by name only. Its parameters are added below.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getOverdueListDetails")
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The category id goes to @p_categoryId. Nothing becomes SQL NULL rather than an unsent
        ' value.
        If p_categoryid.HasValue Then
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryid)
        Else
            db.AddParameter(dbCommand, "@p_categoryId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        Try
            ' The same configured timeout applies here as in every wrapper in this class.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut
            Dim result As DataSet
            If (transaction Is Nothing) Then
                result = db.ExecuteDataSet(dbCommand)
            Else
                result = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' The caller's return_value is replaced only by a non-NULL return status.
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(dbCommand, "@error")) Then
                [error] = CStr(db.GetParameterValue(dbCommand, "@error"))
            End If

            Return result


        Catch ex As Exception
            Throw ex
        Finally
            ' The command's connection is closed only when no transaction was passed in.
            If transaction Is Nothing Then
                If (Not dbCommand.Connection Is Nothing) AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try
    End Function


#End Region

#Region "pr_l_getPurchaseDateReport"

    ''' <summary>
    ''' Takes a nullable date range and forwards to the seven-argument form with no transaction and
    ''' the default connection string name. A missing from-date or to-date is passed on as Nothing,
    ''' unchanged.
    ''' </summary>
    Public Shared Function pr_l_getPurchaseDateReport(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getPurchaseDateReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return result

    End Function

    ''' <summary>
    ''' Same date-range call, with the connection string chosen by name and no transaction.
    ''' </summary>
    Public Shared Function pr_l_getPurchaseDateReport(ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim result As DataSet = pr_l_getPurchaseDateReport(CType(Nothing, System.Data.Common.DbTransaction), return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
        Return result

    End Function

    ''' <summary>
    ''' Runs the report inside the caller's transaction. The trailing Nothing selects the default
    ''' connection string name, and both dates are passed through as given.
    ''' </summary>
    Public Shared Function pr_l_getPurchaseDateReport(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Nullable(Of Int32), ByVal p_fromdate As System.Nullable(Of Date), ByVal p_todate As System.Nullable(Of Date), ByRef [error] As String, ByVal debug As System.Nullable(Of Boolean)) As DataSet

        Dim result As DataSet = pr_l_getPurchaseDateReport(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
        Return result

    End Function

#End Region


End Class
