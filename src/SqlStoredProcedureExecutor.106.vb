#Region " Namespaces "
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

#Region " SqlStoredProcedureExecutor "
Partial Public Class SqlStoredProcedureExecutor

    ''' <summary>
    ''' Retrieves Language
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_languagename">Varchar input parameter.</param>
    ''' <param name="p_rowcount">Integer input parameter.</param>
    ''' <param name="p_out_totalrowcount">Integer input/output parameter.</param>
    ''' <param name="p_criteria">Varchar input parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Overloads Shared Function pr_l_SB_getLanguage(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_languagename As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        Dim db As Database
        ' A Nothing or empty name both fall back to the configured default connection, so passing
        ' "" behaves the same as passing Nothing.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        ' Parameters below are bound by name, so each name must match a parameter the procedure
        ' declares.
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_SB_getLanguage")

        ' The value given for a return-value parameter is not sent. After execution the parameter
        ' holds the integer the procedure returned.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Nothing is mapped to DBNull.Value so the procedure receives SQL NULL for an omitted
        ' name.
        If Not (p_languagename Is Nothing) Then
            db.AddParameter(dbCommand, "@p_languageName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_languagename)
        Else
            db.AddParameter(dbCommand, "@p_languageName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after the parameter is added, because the lookup by name needs the parameter
        ' to exist and must use exactly the same name. Text longer than 100 characters is cut to
        ' 100, so a 150-character name sends only its first 100.
        dbCommand.Parameters("@p_languageName").Size = 100

        ' A Nullable with no value becomes DBNull.Value, so the procedure sees NULL rather than
        ' zero.
        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The in/out total is bound from the caller's Nullable directly, not mapped to
        ' DBNull.Value like the plain inputs. A Nullable without a value boxes to Nothing here.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If Not (p_criteria Is Nothing) Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Criteria text is capped at 1000 characters in the same way, and longer text is truncated
        ' before it reaches the procedure.
        dbCommand.Parameters("@p_criteria").Size = 1000

        ' An omitted debug flag is sent as NULL, not as False.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            ' The timeout comes from configuration and applies to this command only.
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            ' Without a transaction the library opens and closes its own connection for this one
            ' call. With a transaction the command runs on the transaction's connection and takes
            ' part in that unit of work.
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            ' Output and return values are filled in only once execution has finished, so they are
            ' read after ExecuteDataSet and never before.
            Dim value As Object

            ' An output that comes back as NULL leaves the caller's ByRef variable as it was
            ' rather than clearing it. For example, a return_value of 5 passed in stays 5 if the
            ' parameter holds DBNull after execution.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                ' A Nothing from the parameter becomes an empty Nullable; otherwise the boxed
                ' integer is unboxed.
                return_value = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' The same rule applies to the total row count: a NULL from the procedure keeps
            ' whatever value the caller passed in.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
                value = db.GetParameterValue(dbCommand, "@p_out_totalRowCount")
                p_out_totalrowcount = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' Returning from inside the Try still runs Finally first, so the connection is closed
            ' before the caller receives the DataSet. The DataSet holds one table per result set
            ' and stays usable without a connection.
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a call made without a transaction owns its connection, so only then is it
            ' closed here. With a transaction the connection belongs to the caller and must stay
            ' open until the caller commits or rolls back.
            If (transaction Is Nothing) Then
                ' The command may have no connection if execution failed before one was assigned,
                ' so it is checked for Nothing before its state is read.
                If Not (dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Retrieves Publisher
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_publishername">Nvarchar input parameter.</param>
    ''' <param name="p_rowcount">Integer input parameter.</param>
    ''' <param name="p_out_totalrowcount">Integer input/output parameter.</param>
    ''' <param name="p_criteria">Nvarchar input parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_SB_getPublisher(ByRef return_value As Nullable(Of Integer), ByVal p_publishername As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and no connection name, so the call runs on the default
        ' connection outside any transaction.
        Return pr_l_SB_getPublisher(Nothing, return_value, p_publishername, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function


    ''' <summary>
    ''' Retrieves Publisher
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_publishername">Nvarchar input parameter.</param>
    ''' <param name="p_rowcount">Integer input parameter.</param>
    ''' <param name="p_out_totalrowcount">Integer input/output parameter.</param>
    ''' <param name="p_criteria">Nvarchar input parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_SB_getPublisher(ByRef return_value As Nullable(Of Integer), ByVal p_publishername As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Forwards with no transaction. The named connection is used when the name is non-empty;
        ' otherwise the default is used.
        Return pr_l_SB_getPublisher(Nothing, return_value, p_publishername, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Retrieves Publisher
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_publishername">Nvarchar input parameter.</param>
    ''' <param name="p_rowcount">Integer input parameter.</param>
    ''' <param name="p_out_totalrowcount">Integer input/output parameter.</param>
    ''' <param name="p_criteria">Nvarchar input parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_SB_getPublisher(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_publishername As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards the caller's transaction with no connection name, so the command runs on the
        ' transaction's connection.
        Return pr_l_SB_getPublisher(transaction, return_value, p_publishername, p_rowcount, p_out_totalrowcount, p_criteria, debug, Nothing)
    End Function

    ''' <summary>
    ''' Retrieves Publisher
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_publishername">Nvarchar input parameter.</param>
    ''' <param name="p_rowcount">Integer input parameter.</param>
    ''' <param name="p_out_totalrowcount">Integer input/output parameter.</param>
    ''' <param name="p_criteria">Nvarchar input parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_SB_getPublisher(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_publishername As String, ByVal p_rowcount As Nullable(Of Integer), ByRef p_out_totalrowcount As Nullable(Of Integer), ByVal p_criteria As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Connection choice follows the same rule as the language lookup: an empty or missing name
        ' means the configured default.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_SB_getPublisher")

        ' The value passed here is ignored on the way in and overwritten by the procedure's return
        ' code.
        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        If Not (p_publishername Is Nothing) Then
            db.AddParameter(dbCommand, "@p_publisherName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_publishername)
        Else
            db.AddParameter(dbCommand, "@p_publisherName", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Publisher names longer than 100 characters are truncated to 100 before sending.
        dbCommand.Parameters("@p_publisherName").Size = 100

        If p_rowcount.HasValue Then
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
        Else
            db.AddParameter(dbCommand, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The caller's current total is sent as the starting value of this in/out parameter.
        db.AddParameter(dbCommand, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)

        If Not (p_criteria Is Nothing) Then
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(dbCommand, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Criteria longer than 1000 characters are truncated before sending.
        dbCommand.Parameters("@p_criteria").Size = 1000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            Dim value As Object

            ' Read only after execution. A NULL keeps the caller's earlier return_value.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                return_value = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' A NULL total keeps the caller's earlier value instead of resetting it.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@p_out_totalRowCount"))) Then
                value = db.GetParameterValue(dbCommand, "@p_out_totalRowCount")
                p_out_totalrowcount = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is never closed here; only a connection the
            ' library opened for this call is.
            If (transaction Is Nothing) Then
                If Not (dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Retrieves All Item
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAllItem(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and the default connection.
        Return pr_l_getAllItem(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Retrieves All Item
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAllItem(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Forwards with no transaction; an empty name still means the default connection.
        Return pr_l_getAllItem(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Retrieves All Item
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAllItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards the caller's transaction, and the command uses that transaction's connection.
        Return pr_l_getAllItem(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Retrieves All Item
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAllItem(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' An empty or missing name selects the configured default connection.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getAllItem")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The caller's current error text is sent in. It is replaced only if the procedure hands
        ' back a non-NULL value.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The error text holds at most 4000 characters, so a longer message from the procedure
        ' comes back truncated. A variable-length output string also needs an explicit size to
        ' execute at all.
        dbCommand.Parameters("@error").Size = 4000

        ' This procedure's flag is bound as @Debug; an omitted value is sent as NULL.
        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            Dim value As Object

            ' A NULL return code keeps the caller's earlier return_value.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                return_value = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' The error text is copied back only when it is non-NULL. A NULL from the procedure
            ' leaves the caller's string unchanged, including any text the caller sent in.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closes only a connection this call opened itself; a transaction's connection stays
            ' with the caller.
            If (transaction Is Nothing) Then
                If Not (dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Retrieves the list of Authors
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAuthorList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and the default connection.
        Return pr_l_getAuthorList(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Retrieves the list of Authors
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAuthorList(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Forwards with no transaction and the given connection name.
        Return pr_l_getAuthorList(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Retrieves the list of Authors
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAuthorList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards the caller's transaction with the default connection name.
        Return pr_l_getAuthorList(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Retrieves the list of Authors
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getAuthorList(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' An empty or missing name selects the configured default connection.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getAuthorList")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' The caller's error text goes in, and the 4000-character size below also caps what comes
        ' back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            Dim value As Object

            ' A NULL return code leaves return_value as the caller passed it.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                return_value = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' The caller's error string is replaced only by a non-NULL result.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed here only when no transaction was supplied.
            If (transaction Is Nothing) Then
                If Not (dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Retrieves Book Return Information
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_fromdate">Datetime input parameter.</param>
    ''' <param name="p_todate">Datetime input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getBookReturnInformation(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and the default connection.
        Return pr_l_getBookReturnInformation(Nothing, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Retrieves Book Return Information
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_fromdate">Datetime input parameter.</param>
    ''' <param name="p_todate">Datetime input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getBookReturnInformation(ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Forwards with no transaction and the given connection name.
        Return pr_l_getBookReturnInformation(Nothing, return_value, p_fromdate, p_todate, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Retrieves Book Return Information
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_fromdate">Datetime input parameter.</param>
    ''' <param name="p_todate">Datetime input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getBookReturnInformation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards the caller's transaction with the default connection name.
        Return pr_l_getBookReturnInformation(transaction, return_value, p_fromdate, p_todate, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Retrieves Book Return Information
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_fromdate">Datetime input parameter.</param>
    ''' <param name="p_todate">Datetime input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getBookReturnInformation(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' An empty or missing name selects the configured default connection.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getBookReturnInformation")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' Each date bound is sent independently. An omitted one goes as NULL, and how NULL narrows
        ' the range is up to the procedure.
        If p_fromdate.HasValue Then
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(dbCommand, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' An omitted end date is sent as NULL, independently of the start date.
        If p_todate.HasValue Then
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(dbCommand, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The caller's error text is the starting value of this in/out parameter.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            Dim value As Object

            ' A NULL return code keeps the caller's earlier return_value.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                return_value = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' The error text is copied back only when non-NULL.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed; a transaction's connection stays
            ' open.
            If (transaction Is Nothing) Then
                If Not (dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Retrieves Category Extention
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_employeeid">Integer input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryExtention(ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and the default connection.
        Return pr_l_getCategoryExtention(Nothing, return_value, p_employeeid, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Retrieves Category Extention
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_employeeid">Integer input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryExtention(ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Forwards with no transaction and the given connection name.
        Return pr_l_getCategoryExtention(Nothing, return_value, p_employeeid, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Retrieves Category Extention
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_employeeid">Integer input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryExtention(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards the caller's transaction with the default connection name.
        Return pr_l_getCategoryExtention(transaction, return_value, p_employeeid, [error], debug, Nothing)
    End Function

    ''' <summary>
    ''' Retrieves Category Extention
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="p_employeeid">Integer input parameter.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryExtention(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByVal p_employeeid As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' An empty or missing name selects the configured default connection.
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dbCommand As DbCommand = db.GetStoredProcCommand("pr_l_getCategoryExtention")

        db.AddParameter(dbCommand, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)

        ' An omitted employee id is sent as NULL rather than zero.
        If p_employeeid.HasValue Then
            db.AddParameter(dbCommand, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_employeeid)
        Else
            db.AddParameter(dbCommand, "@p_EmployeeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        ' The error text is capped at 4000 characters both going in and coming back.
        db.AddParameter(dbCommand, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        dbCommand.Parameters("@error").Size = 4000

        If debug.HasValue Then
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(dbCommand, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, System.DBNull.Value)
        End If

        Try
            dbCommand.CommandTimeout = ConfigManager.CommandTimeOut

            Dim ds As DataSet
            If (transaction Is Nothing) Then
                ds = db.ExecuteDataSet(dbCommand)
            Else
                ds = db.ExecuteDataSet(dbCommand, transaction)
            End If

            Dim value As Object

            ' A NULL return code keeps the caller's earlier return_value.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@RETURN_VALUE"))) Then
                value = db.GetParameterValue(dbCommand, "@RETURN_VALUE")
                return_value = If((value Is Nothing), Nothing, CType(value, System.Nullable(Of Integer)))
            End If

            ' A NULL error output leaves the caller's string unchanged.
            If Not (IsDBNull(db.GetParameterValue(dbCommand, "@error"))) Then
                [error] = CType(db.GetParameterValue(dbCommand, "@error"), String)
            End If

            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed; a transaction's connection belongs
            ' to the caller.
            If (transaction Is Nothing) Then
                If Not (dbCommand.Connection Is Nothing) Then
                    If dbCommand.Connection.State = ConnectionState.Open Then
                        dbCommand.Connection.Close()
                    End If
                End If
            End If
        End Try
    End Function


    ''' <summary>
    ''' Retrieves Category Issue
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryIssue(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards with no transaction and no connection name, so the default connection is used.
        Return pr_l_getCategoryIssue(Nothing, return_value, [error], debug, Nothing)
    End Function


    ''' <summary>
    ''' Retrieves Category Issue
    ''' </summary>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <param name="connectionStringName">Connection string name from config file to connect to different DB (Passed name from config should be exact same like in config)</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryIssue(ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As System.Data.DataSet
        ' Forwards with no transaction; the named connection is used when the name is non-empty.
        Return pr_l_getCategoryIssue(Nothing, return_value, [error], debug, connectionStringName)
    End Function


    ''' <summary>
    ''' Retrieves Category Issue
    ''' </summary>
    ''' <param name="transaction">The <see cref="System.Data.Common.DbTransaction.DbTransaction">System.Data.Common.DbTransaction</see> to execute within
    ''' </param>
    ''' <param name="return_value">Integer return value from the stored procedure.</param>
    ''' <param name="error">Nvarchar input/output parameter.</param>
    ''' <param name="debug">Bit input parameter.</param>
    ''' <returns>System.Data.DataSet.</returns>
    Public Shared Function pr_l_getCategoryIssue(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Integer), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As System.Data.DataSet
        ' Forwards the caller's transaction with no connection name.
        Return pr_l_getCategoryIssue(transaction, return_value, [error], debug, Nothing)
    End Function

End Class
#End Region
