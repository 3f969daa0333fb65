Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

#Region " SqlStoredProcedureExecutor "

Partial Public Class SqlStoredProcedureExecutor

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetAcHeadByParentId(ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_parentaccountheadid As Nullable(Of Integer), _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet


        ' Runs pr_g_GetAcHeadByParentId and returns every result set it produces as one
        ' DataSet. With a Nothing transaction the call uses its own connection. Otherwise it
        ' runs inside the caller's transaction, and the caller keeps ownership of that
        ' transaction and its connection.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Both Nothing and an empty string fall back to the connection string name from
        ' ConfigManager, so either one means the default database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Instruct the Database object to use the stored procedure by the
        ' name of "pr_g_GetAcHeadByParentId".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_GetAcHeadByParentId")

        ' The value passed here is only a placeholder. A ReturnValue parameter is not sent to
        ' the server, and only the value read back after execution reaches the caller.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nullable without a value is sent as DBNull so the procedure receives SQL NULL.
        ' Passing the empty Nullable itself would box to Nothing, which ADO.NET does not send
        ' as NULL.
        If p_parentaccountheadid.HasValue Then
            db.AddParameter(command, "@p_ParentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_parentaccountheadid)
        Else
            db.AddParameter(command, "@p_ParentAccountHeadId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' @debug follows the same rule: no value means SQL NULL, not False.
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            ' The timeout is read from configuration on every call and applies to this command
            ' only.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim result As DataSet

            ' Finally, execute the command.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                ' This runs on the transaction's connection. The Finally block deliberately
                ' leaves that connection open because it belongs to the transaction.
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve output parameter values if any... 
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' This is read only after execution. When the procedure reports NULL, the
                ' caller's variable keeps the value it passed in, so initialise it before
                ' calling if a leftover value could mislead. The Object result is converted
                ' implicitly to Nullable(Of Integer), which compiles only with Option Strict
                ' Off.
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' Return the value returned from the procedure.
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method owns it. With a transaction the
            ' connection belongs to the caller, and closing it here would break the caller's
            ' later commands and commit. The Nothing check covers a command that never
            ' received a connection. This block also runs when execution throws.
            If (transaction Is Nothing) _
                    AndAlso (Not (command.Connection) Is Nothing) _
                    AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Convenience overload that runs with no transaction on the default connection string.
    ''' </summary>
    Public Shared Function pr_g_GetBlockedProcess( _
    ByRef return_value As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_g_GetBlockedProcess(Nothing, return_value, [error], debug, Nothing)
    End Function

    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetBlockedProcess( _
    ByRef return_value As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet
        ' Uses the given connection string with no transaction. Nothing or an empty string
        ' still means the default.
        Return SqlStoredProcedureExecutor.pr_g_GetBlockedProcess(Nothing, return_value, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    Public Shared Function pr_g_GetBlockedProcess( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Runs inside the given transaction on the default connection string.
        Return SqlStoredProcedureExecutor.pr_g_GetBlockedProcess(transaction, return_value, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetBlockedProcess( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet

        ' Runs pr_g_GetBlockedProcess and also returns the procedure's @error text through
        ' [error]. The connection, timeout, transaction and closing rules match
        ' pr_g_GetAcHeadByParentId.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Instruct the Database object to use the stored procedure by the
        ' name of "pr_g_GetBlockedProcess".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_GetBlockedProcess")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' @error is InputOutput, so whatever [error] holds on entry is sent to the procedure
        ' as well as read back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size, and SqlClient rejects the
        ' command without one. Text longer than 4000 characters comes back cut to its first
        ' 4000.
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim result As DataSet

            ' Finally, execute the command.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve output parameter values if any... 
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' When the procedure leaves @error NULL, [error] keeps its incoming value. An
            ' unchanged [error] therefore does not prove the procedure produced no error text.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If

            ' Return the value returned from the procedure.
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) _
                    AndAlso (Not (command.Connection) Is Nothing) _
                    AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_g_GetCityList( _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_g_GetCityList(Nothing, return_value, p_stateid, [error], debug, Nothing)
    End Function

    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetCityList( _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet
        ' Forwards with the given connection string and no transaction.
        Return SqlStoredProcedureExecutor.pr_g_GetCityList(Nothing, return_value, p_stateid, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    Public Shared Function pr_g_GetCityList( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with the given transaction and the default connection string.
        Return SqlStoredProcedureExecutor.pr_g_GetCityList(transaction, return_value, p_stateid, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetCityList( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet

        ' Runs pr_g_GetCityList for the state in p_stateid. A Nullable without a value sends
        ' SQL NULL for the state, and the procedure decides what that returns.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Instruct the Database object to use the stored procedure by the
        ' name of "pr_g_GetCityList".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_GetCityList")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_stateid.HasValue Then
            db.AddParameter(command, "@p_StateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_stateid)
        Else
            db.AddParameter(command, "@p_StateId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' These parameters are named @Error and @Debug here, but @error and @debug in
        ' pr_g_GetBlockedProcess. Each name must match the procedure's own parameter and the
        ' GetParameterValue lookup below, so rename both together.
        db.AddParameter(command, "@Error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' The same 4000-character cap applies: longer error text is truncated.
        command.Parameters("@Error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim result As DataSet

            ' Finally, execute the command.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve output parameter values if any... 
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' A NULL @Error leaves [error] with the value the caller passed in.
            If Not IsDBNull(db.GetParameterValue(command, "@Error")) Then
                [error] = db.GetParameterValue(command, "@Error")
            End If

            ' Return the value returned from the procedure.
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) _
                    AndAlso (Not (command.Connection) Is Nothing) _
                    AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

    Public Shared Function pr_g_GetConnectedUsers( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer)) As DataSet
        Return SqlStoredProcedureExecutor.pr_g_GetConnectedUsers(Nothing, return_value, p_orgelementid, Nothing)
    End Function

    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetConnectedUsers( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal connectionStringName As String) As DataSet
        ' Forwards with the given connection string and no transaction.
        Return SqlStoredProcedureExecutor.pr_g_GetConnectedUsers(Nothing, return_value, p_orgelementid, connectionStringName)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    Public Shared Function pr_g_GetConnectedUsers( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer)) As DataSet
        ' Forwards with the given transaction and the default connection string.
        Return SqlStoredProcedureExecutor.pr_g_GetConnectedUsers(transaction, return_value, p_orgelementid, Nothing)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetConnectedUsers( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_g_GetConnectedUsers for the org element in p_orgelementid. A Nullable
        ' without a value sends SQL NULL.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Instruct the Database object to use the stored procedure by the
        ' name of "pr_g_GetConnectedUsers".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_GetConnectedUsers")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_orgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim result As DataSet

            ' Finally, execute the command.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve output parameter values if any... 
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If

            ' Return the value returned from the procedure.
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) _
                    AndAlso (Not (command.Connection) Is Nothing) _
                    AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_g_GetDenominationUnit( _
        ByRef return_value As Nullable(Of Integer), _
        ByRef p_out_denominationunitvalue As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_g_GetDenominationUnit(Nothing, return_value, p_out_denominationunitvalue, [error], debug, Nothing)
    End Function

    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetDenominationUnit( _
        ByRef return_value As Nullable(Of Integer), _
        ByRef p_out_denominationunitvalue As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        ' Forwards with the given connection string and no transaction.
        Return SqlStoredProcedureExecutor.pr_g_GetDenominationUnit(Nothing, return_value, p_out_denominationunitvalue, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    Public Shared Function pr_g_GetDenominationUnit( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByRef p_out_denominationunitvalue As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with the given transaction and the default connection string.
        Return SqlStoredProcedureExecutor.pr_g_GetDenominationUnit(transaction, return_value, p_out_denominationunitvalue, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetDenominationUnit( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByRef p_out_denominationunitvalue As String, _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_g_GetDenominationUnit. Besides the result sets, the procedure's unit value
        ' comes back through p_out_denominationunitvalue and its error text through [error].
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Instruct the Database object to use the stored procedure by the
        ' name of "pr_g_GetDenominationUnit".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_GetDenominationUnit")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' This is InputOutput, so the caller's current value is sent in as well as read back.
        db.AddParameter(command, "@p_out_DenominationUnitValue", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, p_out_denominationunitvalue)
        ' Size 100 caps the returned text. For example, a 120-character value comes back as
        ' its first 100 characters.
        command.Parameters("@p_out_DenominationUnitValue").Size = 100
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim result As DataSet

            ' Finally, execute the command.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve output parameter values if any... 
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' A NULL output leaves p_out_denominationunitvalue with the value the caller
            ' passed in, so a stale value can survive the call.
            If Not IsDBNull(db.GetParameterValue(command, "@p_out_DenominationUnitValue")) Then
                p_out_denominationunitvalue = db.GetParameterValue(command, "@p_out_DenominationUnitValue")
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If

            ' Return the value returned from the procedure.
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) _
                    AndAlso (Not (command.Connection) Is Nothing) _
                    AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Forwards with no transaction and the default connection string.
    ''' </summary>
    Public Shared Function pr_g_GetGlBalance( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_financialyearid As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_transactiondate As Nullable(Of Date), _
        ByVal p_isbranchuser As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_g_GetGlBalance(Nothing, return_value, p_financialyearid, p_orgelementid, p_transactiondate, p_isbranchuser, [error], debug, Nothing)
    End Function

    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetGlBalance( _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_financialyearid As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_transactiondate As Nullable(Of Date), _
        ByVal p_isbranchuser As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet
        ' Forwards with the given connection string and no transaction.
        Return SqlStoredProcedureExecutor.pr_g_GetGlBalance(Nothing, return_value, p_financialyearid, p_orgelementid, p_transactiondate, p_isbranchuser, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    Public Shared Function pr_g_GetGlBalance( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_financialyearid As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_transactiondate As Nullable(Of Date), _
        ByVal p_isbranchuser As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with the given transaction and the default connection string.
        Return SqlStoredProcedureExecutor.pr_g_GetGlBalance(transaction, return_value, p_financialyearid, p_orgelementid, p_transactiondate, p_isbranchuser, [error], debug, Nothing)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetGlBalance( _
        ByVal transaction As DbTransaction, _
        ByRef return_value As Nullable(Of Integer), _
        ByVal p_financialyearid As Nullable(Of Integer), _
        ByVal p_orgelementid As Nullable(Of Integer), _
        ByVal p_transactiondate As Nullable(Of Date), _
        ByVal p_isbranchuser As Nullable(Of Boolean), _
        ByRef [error] As String, _
        ByVal debug As Nullable(Of Boolean), _
        ByVal connectionStringName As String) As DataSet

        ' Runs pr_g_GetGlBalance. Each of the four filters without a value is sent as SQL
        ' NULL, and the procedure alone decides how NULL filters affect the balance.
        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Instruct the Database object to use the stored procedure by the
        ' name of "pr_g_GetGlBalance".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_g_GetGlBalance")

        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_financialyearid.HasValue Then
            db.AddParameter(command, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_financialyearid)
        Else
            db.AddParameter(command, "@p_FinancialYearId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_orgelementid.HasValue Then
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_orgelementid)
        Else
            db.AddParameter(command, "@p_OrgElementId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_transactiondate.HasValue Then
            ' The whole Date value, including any time-of-day part, is sent as DateTime.
            db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_transactiondate)
        Else
            db.AddParameter(command, "@p_TransactionDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Without a value this sends SQL NULL, which differs from sending False.
        If p_isbranchuser.HasValue Then
            db.AddParameter(command, "@p_IsBranchUser", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, p_isbranchuser)
        Else
            db.AddParameter(command, "@p_IsBranchUser", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The same 4000-character InputOutput rule applies: the incoming [error] text is sent,
        ' and longer returned text is truncated.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug.HasValue Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut

            Dim result As DataSet

            ' Finally, execute the command.
            If transaction Is Nothing Then
                result = db.ExecuteDataSet(command)
            Else
                result = db.ExecuteDataSet(command, transaction)
            End If

            ' Retrieve output parameter values if any... 
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = db.GetParameterValue(command, "@RETURN_VALUE")
            End If
            ' A NULL @error leaves [error] with the value the caller passed in.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If

            ' Return the value returned from the procedure.
            Return result

        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) _
                    AndAlso (Not (command.Connection) Is Nothing) _
                    AndAlso (command.Connection.State = ConnectionState.Open) Then
                command.Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Forwards to the six-argument pr_g_GetLgaList overload with no transaction and the
    ''' default connection string. The argument order must stay transaction, return_value,
    ''' p_stateid, [error], debug, connectionStringName.
    ''' </summary>
    Public Shared Function pr_g_GetLgaList( _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) As DataSet
        Return SqlStoredProcedureExecutor.pr_g_GetLgaList(Nothing, return_value, p_stateid, [error], debug, Nothing)
    End Function

    ''' <param name="connectionStringName">Specifies the connection string to use for the connection to open.</param>
    Public Shared Function pr_g_GetLgaList( _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean), _
    ByVal connectionStringName As String) As DataSet
        ' Forwards with the given connection string and no transaction.
        Return SqlStoredProcedureExecutor.pr_g_GetLgaList(Nothing, return_value, p_stateid, [error], debug, connectionStringName)
    End Function

    ''' <param name="transaction">The transaction within which this method is executed, 'null' if the method is not called within any particular transaction</param>
    Public Shared Function pr_g_GetLgaList( _
    ByVal transaction As DbTransaction, _
    ByRef return_value As Nullable(Of Integer), _
    ByVal p_stateid As Nullable(Of Integer), _
    ByRef [error] As String, _
    ByVal debug As Nullable(Of Boolean)) As DataSet
        ' Forwards with the given transaction and the default connection string.
        Return SqlStoredProcedureExecutor.pr_g_GetLgaList(transaction, return_value, p_stateid, [error], debug, Nothing)
    End Function

End Class

#End Region
