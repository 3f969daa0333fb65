' Calls the list procedures pr_l_SB_getCategory, pr_l_SB_getItem, pr_l_SB_getItemTransaction,
' pr_l_SB_getItemType and pr_l_SB_getLanguage through the Enterprise Library Database class, and
' returns each result as a DataSet. Short overloads fill in a Nothing transaction, a Nothing
' connection string name, or both, and forward to the overload that takes both. That overload
' picks the Database, builds the parameters, runs the command and copies the return code and total
' row count back into ByRef arguments. The connection string name falls back to ConfigManager when
' not supplied, and the command timeout always comes from ConfigManager. Without a transaction the
' method closes the command's connection itself; with one, the connection is left to the caller.
#Region "Imports..."

Imports System.Data.Common
' Addition for Enterprise Library.
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Practices.EnterpriseLibrary.Data

#End Region ' Imports...

Partial Public Class SqlStoredProcedureExecutor


#Region " pr_l_SB_getCategory "

    ''' <summary>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value">Return Value of SP.</param>
    ''' <param name="p_categoryname"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    ''' <param name="connectionStringName"></param>
    Public Overloads Shared Function pr_l_SB_getCategory(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_categoryname As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        ' Create the Database object, using the default database service.
        ' The default database service is determined through configuration.
        Dim db As Database
        ' String.IsNullOrEmpty treats Nothing and "" alike, so both use the configured default
        ' name from ConfigManager.ConnectionStringName; any other string is passed straight to the
        ' factory as a configured connection name.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' GetStoredProcCommand sets the command up as a stored procedure call, so the parameter
        ' names added below must match the procedure's declared parameter names.
        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_l_SB_getCategory")

        ' With the ReturnValue direction the incoming return_value is not sent to the server; the
        ' parameter exists only so the procedure's RETURN code can be read back after execution.
        db.AddParameter(storedProcCommand, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing string is mapped to DBNull.Value so the procedure receives SQL NULL for the
        ' category name; every optional string input below follows the same pattern.
        If Not (p_categoryname Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_categoryName", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryname)
        Else
            db.AddParameter(storedProcCommand, "@p_categoryName", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' The AddParameter call above passes no size, so the size is set afterwards by looking the
        ' parameter up by name; this caps the AnsiString (varchar) value at 100 characters.
        storedProcCommand.Parameters("@p_categoryName").Size = 100

        ' HasValue separates an absent row limit from zero: Nothing sends NULL, while a p_rowcount
        ' of 0 sends an actual 0 to the procedure.
        If p_rowcount.HasValue Then
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Unlike the other nullable inputs, the caller's current p_out_totalrowcount goes in
        ' without a DBNull mapping, and the InputOutput direction lets the procedure both read it
        ' and write the total back.
        db.AddParameter(storedProcCommand, "@p_out_totalRowCount", System.Data.DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If Not (p_criteria Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Criteria get the largest cap of all the strings, 1000 characters, against 100 for the
        ' category name.
        storedProcCommand.Parameters("@p_criteria").Size = 1000

        ' debug has three states: True and False are sent as bits, and Nothing is sent as NULL.
        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execute the command and retrieve the output values.
        Dim returnValue As System.Data.DataSet
        Try
            ' Because the timeout is set inside the Try, a failure while reading
            ' ConfigManager.CommandTimeOut still runs the Finally block.
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Without a transaction Enterprise Library supplies the connection for the call; with
            ' one, the command runs on the transaction's connection, so it takes part in the
            ' caller's unit of work.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = db.ExecuteDataSet(storedProcCommand, transaction)
            End If

            ' Output values are read only after ExecuteDataSet has filled the DataSet, because SQL
            ' Server sends return codes and output parameters after the result sets. A DBNull
            ' result leaves the caller's ByRef variable unchanged rather than clearing it.
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Then
                ' VB's implicit conversion turns the Object from GetParameterValue into Integer?.
                ' For example, a procedure that ends with RETURN 0 and sets the total to 42 yields
                ' return_value = 0 and p_out_totalrowcount = 42, alongside the returned DataSet.
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Only the path without a transaction closes the connection, because a transaction's
            ' connection must stay open until the caller commits or rolls back. The Nothing and
            ' State checks avoid touching a connection that was never assigned or is already
            ' closed.
            If (transaction Is Nothing AndAlso storedProcCommand.Connection IsNot Nothing) Then
                If (storedProcCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region


#Region " pr_l_SB_getItem "

    ''' <summary>
    ''' Fetches the list of items. 
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' SP Name :			pr_l_SB_getItem 
    '''</remarks>
    Public Overloads Shared Function pr_l_SB_getItem(ByRef return_value As System.Int32?, ByVal p_categoryname As System.String, ByVal p_title As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As DataSet

        ' DirectCast gives Nothing the DbTransaction type for the first argument of the
        ' nine-argument overload. Passing no transaction and no connection name there means the
        ' default configured database is used and the connection is closed after the call.
        Return SqlStoredProcedureExecutor.pr_l_SB_getItem(DirectCast(Nothing, DbTransaction), return_value, p_categoryname, p_title, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function
    ''' <summary>
    ''' Lets the caller choose a named connection without a transaction; passing Nothing or "" as
    ''' connectionStringName behaves exactly like the shorter overload above.
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getItem(ByRef return_value As System.Int32?, ByVal p_categoryname As System.String, ByVal p_title As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_l_SB_getItem(DirectCast(Nothing, DbTransaction), return_value, p_categoryname, p_title, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)

    End Function
    ''' <summary>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value">Return Value of SP.</param>
    ''' <param name="p_categoryname"></param>
    ''' <param name="p_title"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    Public Overloads Shared Function pr_l_SB_getItem(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_categoryname As System.String, ByVal p_title As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet

        ' Passes the caller's transaction through unchanged with the default connection name; a
        ' Nothing transaction here behaves the same as the overloads that take none.
        Return SqlStoredProcedureExecutor.pr_l_SB_getItem(transaction, return_value, p_categoryname, p_title, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function

    Public Overloads Shared Function pr_l_SB_getItem(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_categoryname As System.String, ByVal p_title As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        ' Create the Database object, using the default database service.
        ' The default database service is determined through configuration.
        Dim db As Database
        ' Nothing or "" selects ConfigManager.ConnectionStringName; a named connection is used
        ' only when the caller gives a non-empty string.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' The procedure name is fixed here, so every overload of pr_l_SB_getItem ends up running
        ' this one procedure.
        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_l_SB_getItem")

        ' Only the return code is read from this parameter; the value of return_value passed in
        ' has no effect on the call.
        db.AddParameter(storedProcCommand, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If Not (p_categoryname Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_categoryName", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_categoryname)
        Else
            db.AddParameter(storedProcCommand, "@p_categoryName", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        storedProcCommand.Parameters("@p_categoryName").Size = 100

        ' @p_title follows the same Nothing-to-NULL mapping as the category name and is also
        ' capped at 100 characters by the Size set after it.
        If Not (p_title Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_title", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_title)
        Else
            db.AddParameter(storedProcCommand, "@p_title", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        storedProcCommand.Parameters("@p_title").Size = 100

        ' A Nothing row count sends NULL, which is distinct from sending 0.
        If p_rowcount.HasValue Then
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' ByRef on p_out_totalrowcount is what lets the value copied back after execution reach
        ' the caller; the value it holds on entry is sent as the starting value.
        db.AddParameter(storedProcCommand, "@p_out_totalRowCount", System.Data.DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If Not (p_criteria Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        storedProcCommand.Parameters("@p_criteria").Size = 1000

        ' A Nothing debug flag is sent as NULL rather than False.
        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execute the command and retrieve the output values.
        Dim returnValue As System.Data.DataSet
        Try
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            ' Choosing the overload by whether a transaction was passed decides who owns the
            ' connection: Enterprise Library when it is Nothing, the transaction otherwise.
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = db.ExecuteDataSet(storedProcCommand, transaction)
            End If

            ' Both outputs are checked for DBNull separately, so a NULL total does not stop a
            ' non-NULL return code from being copied, and the reverse also holds.
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' This cleanup runs on success and on failure alike, but it never closes a connection
            ' that belongs to the caller's transaction.
            If (transaction Is Nothing AndAlso storedProcCommand.Connection IsNot Nothing) Then
                If (storedProcCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region


#Region " pr_l_SB_getItemTransaction "

    ''' <summary>
    ''' Fetches the list of item transactions. 
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' SP Name :			pr_l_SB_getItemTransaction 
    '''</remarks>
    Public Overloads Shared Function pr_l_SB_getItemTransaction(ByRef return_value As System.Int32?, ByVal p_title As System.String, ByVal p_source As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As DataSet

        ' Forwards to the nine-argument overload with no transaction and no connection name, so
        ' the default database is used and the connection is closed afterwards.
        Return SqlStoredProcedureExecutor.pr_l_SB_getItemTransaction(DirectCast(Nothing, DbTransaction), return_value, p_title, p_source, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function
    ''' <summary>
    ''' Same as above, except the connection comes from the named configuration entry when
    ''' connectionStringName is non-empty.
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getItemTransaction(ByRef return_value As System.Int32?, ByVal p_title As System.String, ByVal p_source As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_l_SB_getItemTransaction(DirectCast(Nothing, DbTransaction), return_value, p_title, p_source, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)

    End Function
    ''' <summary>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value">Return Value of SP.</param>
    ''' <param name="p_title"></param>
    ''' <param name="p_source"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    Public Overloads Shared Function pr_l_SB_getItemTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_title As System.String, ByVal p_source As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet

        ' Runs inside the caller's transaction on the default connection name; the connection
        ' stays open for the caller to commit or roll back.
        Return SqlStoredProcedureExecutor.pr_l_SB_getItemTransaction(transaction, return_value, p_title, p_source, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function

    ''' <summary>
    ''' Builds and runs pr_l_SB_getItemTransaction. Its inputs are a title and a source instead of a
    ''' category; the outputs and cleanup follow the same rules as the other procedures.
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getItemTransaction(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_title As System.String, ByVal p_source As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        ' Create the Database object, using the default database service.
        ' The default database service is determined through configuration.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        ' The parameter set below must stay in step with pr_l_SB_getItemTransaction's declared
        ' parameters, because binding is by name.
        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_l_SB_getItemTransaction")

        db.AddParameter(storedProcCommand, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing title is sent as NULL; any other string is sent as given, subject to the
        ' 100-character size set below.
        If Not (p_title Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_title", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_title)
        Else
            db.AddParameter(storedProcCommand, "@p_title", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        storedProcCommand.Parameters("@p_title").Size = 100

        ' @p_source has the same Nothing-to-NULL mapping as the title.
        If Not (p_source Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_source", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_source)
        Else
            db.AddParameter(storedProcCommand, "@p_source", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Source has the smallest cap in this file, 10 characters, so a value longer than that
        ' exceeds the declared parameter size.
        storedProcCommand.Parameters("@p_source").Size = 10

        If p_rowcount.HasValue Then
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The caller's starting total goes in as given, and the procedure's total comes back out
        ' through the same parameter.
        db.AddParameter(storedProcCommand, "@p_out_totalRowCount", System.Data.DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If Not (p_criteria Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        storedProcCommand.Parameters("@p_criteria").Size = 1000

        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execute the command and retrieve the output values.
        Dim returnValue As System.Data.DataSet
        Try
            ' The timeout applies to this single execution and is taken from configuration on
            ' every call.
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = db.ExecuteDataSet(storedProcCommand, transaction)
            End If

            ' A DBNull return code leaves return_value as the caller set it, so callers should not
            ' rely on it being reset.
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' Connections are closed here only when the method created the call's context itself,
            ' that is, when no transaction was passed.
            If (transaction Is Nothing AndAlso storedProcCommand.Connection IsNot Nothing) Then
                If (storedProcCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region


#Region " pr_l_SB_getItemType "

    ''' <summary>
    ''' Fetches the list of item types. 
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' SP Name :			pr_l_SB_getItemType 
    '''</remarks>
    Public Overloads Shared Function pr_l_SB_getItemType(ByRef return_value As System.Int32?, ByVal p_itemtype As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As DataSet

        ' Forwards with a typed Nothing transaction and no connection name, so the default
        ' database is used and the connection is closed after the call.
        Return SqlStoredProcedureExecutor.pr_l_SB_getItemType(DirectCast(Nothing, DbTransaction), return_value, p_itemtype, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function
    ''' <summary>
    ''' Adds the choice of a named connection; Nothing or "" falls back to the configured default.
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getItemType(ByRef return_value As System.Int32?, ByVal p_itemtype As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_l_SB_getItemType(DirectCast(Nothing, DbTransaction), return_value, p_itemtype, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)

    End Function
    ''' <summary>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value">Return Value of SP.</param>
    ''' <param name="p_itemtype"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    Public Overloads Shared Function pr_l_SB_getItemType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_itemtype As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet

        ' Uses the caller's transaction with the default connection name; the caller keeps
        ' ownership of the connection.
        Return SqlStoredProcedureExecutor.pr_l_SB_getItemType(transaction, return_value, p_itemtype, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function

    ''' <summary>
    ''' Builds and runs pr_l_SB_getItemType. Its only filter besides row count and criteria is the
    ''' item type string, and output handling matches the other procedures.
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getItemType(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_itemtype As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As System.Data.DataSet

        ' Create the Database object, using the default database service.
        ' The default database service is determined through configuration.
        Dim db As Database
        ' An empty or Nothing connection name resolves to ConfigManager.ConnectionStringName
        ' before the command is built.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim storedProcCommand As DbCommand = db.GetStoredProcCommand("pr_l_SB_getItemType")

        db.AddParameter(storedProcCommand, "@RETURN_VALUE", System.Data.DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' A Nothing item type becomes SQL NULL, and a real string is sent as given.
        If Not (p_itemtype Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_itemType", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_itemtype)
        Else
            db.AddParameter(storedProcCommand, "@p_itemType", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        ' Item type is capped at 100 characters, the same as the name and title inputs elsewhere
        ' in this file.
        storedProcCommand.Parameters("@p_itemType").Size = 100

        If p_rowcount.HasValue Then
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(storedProcCommand, "@p_rowCount", System.Data.DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Sent InputOutput, so the caller's current total goes in and the procedure's total comes
        ' back.
        db.AddParameter(storedProcCommand, "@p_out_totalRowCount", System.Data.DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If Not (p_criteria Is Nothing) Then
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(storedProcCommand, "@p_criteria", System.Data.DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If
        storedProcCommand.Parameters("@p_criteria").Size = 1000

        If debug.HasValue Then
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(storedProcCommand, "@debug", System.Data.DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' Execute the command and retrieve the output values.
        Dim returnValue As System.Data.DataSet
        Try
            ' The configured timeout is applied just before execution, inside the Try so the
            ' Finally block still runs if it fails.
            storedProcCommand.CommandTimeout = ConfigManager.CommandTimeOut
            If (transaction Is Nothing) Then
                returnValue = db.ExecuteDataSet(storedProcCommand)
            Else
                returnValue = db.ExecuteDataSet(storedProcCommand, transaction)
            End If

            ' Both outputs are copied only when the procedure set them; for example, a RETURN 1
            ' with a NULL total updates return_value to 1 and leaves p_out_totalrowcount as it
            ' was.
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(storedProcCommand, "@RETURN_VALUE")
            End If
            If Not IsDBNull(db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")) Then
                p_out_totalrowcount = db.GetParameterValue(storedProcCommand, "@p_out_totalRowCount")
            End If
            Return returnValue
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed and it is still open,
            ' so a transaction's connection survives the call.
            If (transaction Is Nothing AndAlso storedProcCommand.Connection IsNot Nothing) Then
                If (storedProcCommand.Connection.State = System.Data.ConnectionState.Open) Then
                    storedProcCommand.Connection.Close()
                End If
            End If
        End Try

    End Function

#End Region


#Region " pr_l_SB_getLanguage "

    ''' <summary>
    ''' Fetches the list of languages. 
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <remarks>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' SP Name :			pr_l_SB_getLanguage 
    '''</remarks>
    Public Overloads Shared Function pr_l_SB_getLanguage(ByRef return_value As System.Int32?, ByVal p_languagename As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As DataSet

        ' Forwards to the nine-argument pr_l_SB_getLanguage overload with a typed Nothing
        ' transaction and no connection name, so the configured default database is used.
        Return SqlStoredProcedureExecutor.pr_l_SB_getLanguage(DirectCast(Nothing, DbTransaction), return_value, p_languagename, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function
    ''' <summary>
    ''' Like the overload above, but passes the caller's connection string name through; Nothing or
    ''' "" resolves the same way as in the other procedures' nine-argument overloads.
    ''' </summary>
    Public Overloads Shared Function pr_l_SB_getLanguage(ByRef return_value As System.Int32?, ByVal p_languagename As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?, ByVal connectionStringName As String) As DataSet

        Return SqlStoredProcedureExecutor.pr_l_SB_getLanguage(DirectCast(Nothing, DbTransaction), return_value, p_languagename, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)

    End Function
    ''' <summary>
    ''' This method uses the Database class provided by Microsoft Enterprise Library 
    ''' </summary>
    ''' <param name="transaction"></param>
    ''' <param name="return_value">Return Value of SP.</param>
    ''' <param name="p_languagename"></param>
    ''' <param name="p_rowcount"></param>
    ''' <param name="p_out_totalrowcount"></param>
    ''' <param name="p_criteria"></param>
    ''' <param name="debug"></param>
    Public Overloads Shared Function pr_l_SB_getLanguage(ByVal transaction As System.Data.Common.DbTransaction, ByRef return_value As System.Int32?, ByVal p_languagename As System.String, ByVal p_rowcount As System.Int32?, ByRef p_out_totalrowcount As System.Int32?, ByVal p_criteria As System.String, ByVal debug As System.Boolean?) As System.Data.DataSet

        ' Passes the caller's transaction through with no connection name, so the call runs on
        ' that transaction's connection.
        Return SqlStoredProcedureExecutor.pr_l_SB_getLanguage(transaction, return_value, p_languagename, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)

    End Function

#End Region


End Class
