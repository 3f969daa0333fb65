Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Linq
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Partial Public Class SqlStoredProcedureExecutor
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_SB_getLockerType</c> by creating the necessary parameters for execution.
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_SB_getLockerType(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByVal p_lockertype As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Builds the pr_k_SB_getLockerType command, runs it, and copies the return code and
            ' total row count back into the ByRef arguments. When no transaction is given, the
            ' connection is closed before returning.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                ' Nothing or an empty name both fall back to the configured default connection
                ' string, which is why the shorter overloads pass String.Empty.
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand = database.GetStoredProcCommand("pr_k_SB_getLockerType")
            ' With the ReturnValue direction, whatever return_value holds on entry is not sent to
            ' the procedure; the parameter only carries the procedure's return code back.
            database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' Nothing becomes DBNull.Value so the procedure gets an explicit SQL NULL. An empty
            ' string is not Nothing and is sent as an empty string.
            If Not p_lockertype Is Nothing Then
                database.AddParameter(command, "@p_lockerType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_lockertype)
            Else
                database.AddParameter(command, "@p_lockerType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            ' The Size is set after the parameter is added, looking it up by name, so the name
            ' here must match the one passed to AddParameter exactly.
            command.Parameters("@p_lockerType").Size = 100
            ' A missing row count is sent as SQL NULL rather than as zero.
            If p_rowcount.HasValue Then
                database.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
            Else
                database.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            ' This parameter is InputOutput, so the caller's current value is also sent in. Unlike
            ' the inputs above, a Nothing here is passed as it is and is not swapped for
            ' DBNull.Value.
            database.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
            If Not p_criteria Is Nothing Then
                database.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
            Else
                database.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            command.Parameters("@p_criteria").Size = 1000
            If debug.HasValue Then
                database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            Try
                ' The timeout comes from configuration for every call and is not taken from the
                ' caller.
                command.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnValue As DataSet
                ' Without a transaction, the library supplies the connection. With one, the
                ' command runs on the transaction's connection, and committing or rolling back is
                ' left to the caller.
                If (transaction Is Nothing) Then
                    returnValue = database.ExecuteDataSet(command)
                Else
                    returnValue = database.ExecuteDataSet(command, transaction)
                End If
                ' Return and output values are read only after ExecuteDataSet, because they are
                ' filled in once every result set has been read, and ExecuteDataSet reads them
                ' all.
                If Not (IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                    return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If
                ' If the procedure leaves the total as NULL, the ByRef argument keeps what the
                ' caller passed in. For example, a caller passing 0 still sees 0 rather than
                ' Nothing.
                If Not (IsDBNull(database.GetParameterValue(command, "@p_out_totalRowCount"))) Then
                    p_out_totalrowcount = CType(database.GetParameterValue(command, "@p_out_totalRowCount"), Int32?)
                End If
                Return returnValue
            Catch exception As Global.System.Exception
                Throw exception
            Finally
                ' The connection is closed only when this method chose it. Closing a transaction's
                ' connection here would end the caller's transaction under it.
                If (transaction Is Nothing) Then
                    ' The connection may be Nothing or already closed by the time this runs, so
                    ' both are checked before Close.
                    If ((Not (command.Connection) Is Nothing) _
                                AndAlso (command.Connection.State = ConnectionState.Open)) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_SB_getLockerVisiting</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_SB_getLockerVisiting(ByRef return_value As Int32?, ByVal p_lockertype As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByVal debug As Boolean?) as DataSet
            ' Uses no transaction and the default connection string.
            Return SqlStoredProcedureExecutor.pr_k_SB_getLockerVisiting(Nothing, return_value, p_lockertype, p_rowcount, p_out_totalrowcount, p_criteria, debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_SB_getLockerVisiting</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_SB_getLockerVisiting(ByRef return_value As Int32?, ByVal p_lockertype As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Uses no transaction, so the call runs on its own connection, which is closed
            ' afterwards.
            Return SqlStoredProcedureExecutor.pr_k_SB_getLockerVisiting(Nothing, return_value, p_lockertype, p_rowcount, p_out_totalrowcount, p_criteria, debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_SB_getLockerVisiting</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_SB_getLockerVisiting(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByVal p_lockertype As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByVal debug As Boolean?) as DataSet
            ' Passes String.Empty so the configured default connection string is used inside the
            ' caller's transaction.
            Return SqlStoredProcedureExecutor.pr_k_SB_getLockerVisiting(transaction, return_value, p_lockertype, p_rowcount, p_out_totalrowcount, p_criteria, debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_SB_getLockerVisiting</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_SB_getLockerVisiting(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByVal p_lockertype As String, ByVal p_rowcount As Int32?, ByRef p_out_totalrowcount As Int32?, ByVal p_criteria As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Same steps as pr_k_SB_getLockerType, against pr_k_SB_getLockerVisiting and with the
            ' same parameter names and sizes.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand = database.GetStoredProcCommand("pr_k_SB_getLockerVisiting")
            ' The incoming return_value is not sent; it is replaced only when the procedure
            ' returns a non-NULL code.
            database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' Nothing is sent as SQL NULL; an empty string is sent as an empty string.
            If Not p_lockertype Is Nothing Then
                database.AddParameter(command, "@p_lockerType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_lockertype)
            Else
                database.AddParameter(command, "@p_lockerType", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            command.Parameters("@p_lockerType").Size = 100
            If p_rowcount.HasValue Then
                database.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_rowcount)
            Else
                database.AddParameter(command, "@p_rowCount", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            ' The caller's value goes in as input too. Nothing is passed without conversion to
            ' DBNull.Value.
            database.AddParameter(command, "@p_out_totalRowCount", DbType.Int32, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_totalrowcount)
            If Not p_criteria Is Nothing Then
                database.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
            Else
                database.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            command.Parameters("@p_criteria").Size = 1000
            If debug.HasValue Then
                database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnValue As DataSet
                ' A given transaction makes this call part of the caller's unit of work on that
                ' transaction's connection.
                If (transaction Is Nothing) Then
                    returnValue = database.ExecuteDataSet(command)
                Else
                    returnValue = database.ExecuteDataSet(command, transaction)
                End If
                ' Read only after execution has consumed all result sets, since output values are
                ' not available before that.
                If Not (IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                    return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If
                ' A NULL total leaves the caller's own p_out_totalrowcount unchanged.
                If Not (IsDBNull(database.GetParameterValue(command, "@p_out_totalRowCount"))) Then
                    p_out_totalrowcount = CType(database.GetParameterValue(command, "@p_out_totalRowCount"), Int32?)
                End If
                Return returnValue
            Catch exception As Global.System.Exception
                Throw exception
            Finally
                ' Only a connection this method obtained is closed; a transaction's connection
                ' stays open for the caller.
                If (transaction Is Nothing) Then
                    If ((Not (command.Connection) Is Nothing) _
                                AndAlso (command.Connection.State = ConnectionState.Open)) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getAccountNumberList</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getAccountNumberList(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Uses no transaction and the configured default connection string.
            Return SqlStoredProcedureExecutor.pr_k_getAccountNumberList(Nothing, return_value, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getAccountNumberList</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getAccountNumberList(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Uses no transaction, so the connection is opened for this call alone and closed
            ' afterwards.
            Return SqlStoredProcedureExecutor.pr_k_getAccountNumberList(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getAccountNumberList</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getAccountNumberList(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Passes String.Empty so the default connection string is used with the caller's
            ' transaction.
            Return SqlStoredProcedureExecutor.pr_k_getAccountNumberList(transaction, return_value, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getAccountNumberList</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getAccountNumberList(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Runs pr_k_getAccountNumberList and hands back the return code and the error text
            ' through the ByRef arguments.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand = database.GetStoredProcCommand("pr_k_getAccountNumberList")
            ' Only the procedure's return code travels on this parameter; the value passed in is
            ' not sent.
            database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' The caller's [error] string is sent in as well, and a Nothing is passed without
            ' conversion to DBNull.Value.
            database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' An output string parameter needs a nonzero Size. 4000 is the most error text that
            ' can come back.
            command.Parameters("@error").Size = 4000
            If debug.HasValue Then
                database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                database.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            Try
                ' The timeout from configuration applies to each call alike.
                command.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnValue As DataSet
                If (transaction Is Nothing) Then
                    returnValue = database.ExecuteDataSet(command)
                Else
                    returnValue = database.ExecuteDataSet(command, transaction)
                End If
                ' Output values exist only once ExecuteDataSet has read every result set, so they
                ' are read after it.
                If Not (IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                    return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If
                ' When the procedure returns NULL error text, the caller's [error] keeps whatever
                ' it held before the call.
                If Not (IsDBNull(database.GetParameterValue(command, "@error"))) Then
                    [error] = CType(database.GetParameterValue(command, "@error"), String)
                End If
                Return returnValue
            Catch exception As Global.System.Exception
                Throw exception
            Finally
                ' Closing the connection of a caller's transaction would end that transaction, so
                ' only a connection this method obtained is closed.
                If (transaction Is Nothing) Then
                    If ((Not (command.Connection) Is Nothing) _
                                AndAlso (command.Connection.State = ConnectionState.Open)) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLocker</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLocker(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Uses no transaction and the default connection string.
            Return SqlStoredProcedureExecutor.pr_k_getLocker(Nothing, return_value, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLocker</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLocker(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Uses no transaction, so the connection is closed when the call ends.
            Return SqlStoredProcedureExecutor.pr_k_getLocker(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLocker</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLocker(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Passes String.Empty to pick the default connection string inside the caller's
            ' transaction.
            Return SqlStoredProcedureExecutor.pr_k_getLocker(transaction, return_value, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLocker</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLocker(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Same flow as pr_k_getAccountNumberList, against pr_k_getLocker.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand = database.GetStoredProcCommand("pr_k_getLocker")
            database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' The caller's [error] also goes in as input; Nothing is not converted to
            ' DBNull.Value.
            database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' 4000 caps the error text that can come back, and an output string cannot have a Size
            ' of zero.
            command.Parameters("@error").Size = 4000
            If debug.HasValue Then
                ' Named @Debug here, not @debug as in the account list and locker type wrappers.
                database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnValue As DataSet
                If (transaction Is Nothing) Then
                    returnValue = database.ExecuteDataSet(command)
                Else
                    returnValue = database.ExecuteDataSet(command, transaction)
                End If
                ' Read after execution, when all result sets have been consumed and output values
                ' are filled in.
                If Not (IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                    return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If
                ' A NULL error from the procedure leaves the caller's [error] as it was.
                If Not (IsDBNull(database.GetParameterValue(command, "@error"))) Then
                    [error] = CType(database.GetParameterValue(command, "@error"), String)
                End If
                Return returnValue
            Catch exception As Global.System.Exception
                Throw exception
            Finally
                ' A transaction's connection is left open for the caller.
                If (transaction Is Nothing) Then
                    If ((Not (command.Connection) Is Nothing) _
                                AndAlso (command.Connection.State = ConnectionState.Open)) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerDetails(ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Uses no transaction and the default connection string.
            Return SqlStoredProcedureExecutor.pr_k_getLockerDetails(Nothing, return_value, p_lockertypeid, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerDetails(ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Uses no transaction, so the connection is opened for this call and closed
            ' afterwards.
            Return SqlStoredProcedureExecutor.pr_k_getLockerDetails(Nothing, return_value, p_lockertypeid, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerDetails(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Passes String.Empty so the default connection string is used with the caller's
            ' transaction.
            Return SqlStoredProcedureExecutor.pr_k_getLockerDetails(transaction, return_value, p_lockertypeid, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerDetails(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Runs pr_k_getLockerDetails for one locker type id and returns its data set, return
            ' code and error text.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand = database.GetStoredProcCommand("pr_k_getLockerDetails")
            database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' A missing locker type id is sent as SQL NULL, not as zero.
            If p_lockertypeid.HasValue Then
                database.AddParameter(command, "@p_lockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_lockertypeid)
            Else
                database.AddParameter(command, "@p_lockerTypeId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            ' The caller's [error] is sent in too. A Nothing is passed as is, not as DBNull.Value.
            database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' Output strings need a Size set, and 4000 limits the error text returned.
            command.Parameters("@error").Size = 4000
            If debug.HasValue Then
                ' Named @Debug with a capital D, as in pr_k_getLocker.
                database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnValue As DataSet
                If (transaction Is Nothing) Then
                    returnValue = database.ExecuteDataSet(command)
                Else
                    returnValue = database.ExecuteDataSet(command, transaction)
                End If
                ' Output values are read only after ExecuteDataSet has consumed every result set.
                If Not (IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                    return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If
                ' If the procedure returns NULL error text, the caller's [error] is left
                ' unchanged.
                If Not (IsDBNull(database.GetParameterValue(command, "@error"))) Then
                    [error] = CType(database.GetParameterValue(command, "@error"), String)
                End If
                Return returnValue
            Catch exception As Global.System.Exception
                Throw exception
            Finally
                ' Only a connection this method obtained is closed; the caller owns a
                ' transaction's connection.
                If (transaction Is Nothing) Then
                    If ((Not (command.Connection) Is Nothing) _
                                AndAlso (command.Connection.State = ConnectionState.Open)) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssue</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssue(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Uses no transaction and the default connection string.
            Return SqlStoredProcedureExecutor.pr_k_getLockerIssue(Nothing, return_value, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssue</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssue(ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Uses no transaction, so the connection is closed after the call.
            Return SqlStoredProcedureExecutor.pr_k_getLockerIssue(Nothing, return_value, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssue</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssue(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Passes String.Empty so the default connection string is used inside the caller's
            ' transaction.
            Return SqlStoredProcedureExecutor.pr_k_getLockerIssue(transaction, return_value, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssue</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssue(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Same flow as pr_k_getLocker, against pr_k_getLockerIssue.
            Dim database As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                database = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                database = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim command As DbCommand = database.GetStoredProcCommand("pr_k_getLockerIssue")
            database.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
            ' The caller's [error] also goes in as input, and Nothing is not turned into
            ' DBNull.Value.
            database.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
            ' 4000 is the most error text returned, and the Size must be nonzero for an output
            ' string.
            command.Parameters("@error").Size = 4000
            If debug.HasValue Then
                database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
            Else
                database.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
            End If
            Try
                command.CommandTimeout = ConfigManager.CommandTimeOut
                Dim returnValue As DataSet
                If (transaction Is Nothing) Then
                    returnValue = database.ExecuteDataSet(command)
                Else
                    returnValue = database.ExecuteDataSet(command, transaction)
                End If
                ' Read after execution, once all result sets have been consumed.
                If Not (IsDBNull(database.GetParameterValue(command, "@RETURN_VALUE"))) Then
                    return_value = CType(database.GetParameterValue(command, "@RETURN_VALUE"), Int32?)
                End If
                ' A NULL error text keeps the caller's previous [error].
                If Not (IsDBNull(database.GetParameterValue(command, "@error"))) Then
                    [error] = CType(database.GetParameterValue(command, "@error"), String)
                End If
                Return returnValue
            Catch exception As Global.System.Exception
                Throw exception
            Finally
                ' A transaction's connection is not closed here; the caller owns it.
                If (transaction Is Nothing) Then
                    If ((Not (command.Connection) Is Nothing) _
                                AndAlso (command.Connection.State = ConnectionState.Open)) Then
                        command.Connection.Close()
                    End If
                End If
            End Try
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssueDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssueDetails(ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Uses no transaction and the default connection string.
            Return SqlStoredProcedureExecutor.pr_k_getLockerIssueDetails(Nothing, return_value, p_lockertypeid, [error], debug, String.Empty)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssueDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssueDetails(ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?, ByVal connectionStringName As String) as DataSet
            ' Uses no transaction, so the call runs on its own connection.
            Return SqlStoredProcedureExecutor.pr_k_getLockerIssueDetails(Nothing, return_value, p_lockertypeid, [error], debug, connectionStringName)
    End Function
    
    ''' <summary>
    ''' Wraps the stored procedure <c>pr_k_getLockerIssueDetails</c> by creating the necessary parameters for execution.	
    ''' </summary>
    ''' <param name="connectionStringName">The logical name of the connection string to retrieve from the configuration file.</param>
    Public Shared Function pr_k_getLockerIssueDetails(ByVal transaction as DbTransaction, ByRef return_value As Int32?, ByVal p_lockertypeid As Int32?, ByRef [error] As String, ByVal debug As Boolean?) as DataSet
            ' Passes String.Empty so the configured default connection string is used with the
            ' caller's transaction.
            Return SqlStoredProcedureExecutor.pr_k_getLockerIssueDetails(transaction, return_value, p_lockertypeid, [error], debug, String.Empty)
    End Function
    
End Class
