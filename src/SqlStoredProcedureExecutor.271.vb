Option Strict Off

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Data.SqlClient

Partial Public Class SqlStoredProcedureExecutor


#Region "pr_x_getAccountsByNameOrAccountNumber"

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAccountsByNameOrAccountNumber with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAccountsByNameOrAccountNumber</param>
    ''' <param name="p_name">This parameter is of type Varchar and maps to database type Varchar with precision 100 </param>
    ''' <param name="p_accountnumber">This parameter is of type Varchar and maps to database type Varchar with precision 100 </param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAccountsByNameOrAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_name As String, ByVal p_accountnumber As String) As DataSet">pr_x_getAccountsByNameOrAccountNumber</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAccountsByNameOrAccountNumber(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_name As String, ByVal p_accountnumber As String, ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            ' Nothing and the empty string both fall back to the configured default connection
            ' name. Any other value must name a connection string in the config file, or
            ' CreateDatabase throws before any command is built.
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        ' Parameter names added below must match the procedure's own declarations. For example,
        ' the argument p_accountnumber is sent as "@p_accountNumber".
        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getAccountsByNameOrAccountNumber")


        ' A ReturnValue parameter is never sent to the procedure, so the value passed in
        ' return_value does not affect the call. The parameter only receives the procedure's
        ' integer return code.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_name IsNot Nothing Then
            ' DbType.AnsiString maps to varchar, so characters outside the database code page may
            ' be altered on the way in.
            db.AddParameter(command, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_name)
        Else
            ' DBNull.Value sends an explicit SQL NULL. A parameter whose value is Nothing would be
            ' left out of the call by ADO.NET, and the procedure would then use its own default
            ' instead of NULL.
            db.AddParameter(command, "@p_name", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Size is set after AddParameter because this lookup needs the parameter to exist already.
        ' SqlClient cuts a longer input string to this size without raising an error, so a name
        ' over 100 characters reaches the procedure shortened.
        command.Parameters("@p_name").Size = 100

        ' A Nothing account number is sent as NULL, so the procedure receives NULL and not an
        ' empty string. The two cases stay distinct for the procedure.
        If p_accountnumber IsNot Nothing Then
            db.AddParameter(command, "@p_accountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_accountnumber)
        Else
            db.AddParameter(command, "@p_accountNumber", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Same rule as for the name: an account number longer than 100 characters is shortened
        ' silently by SqlClient rather than rejected.
        command.Parameters("@p_accountNumber").Size = 100

        Try
            ' The timeout is read from configuration on every call. A procedure that runs longer
            ' fails with a timeout exception, and the finally block below still runs.
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the library opens a connection for this single call and
            ' returns it afterwards, so no state carries over between calls.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ' With a transaction, the command runs on the transaction's connection and sees
                ' its uncommitted changes. The connection name chosen above then only selects the
                ' Database object used to build the command.
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' The return value is read only after ExecuteDataSet has consumed every result set,
            ' because SqlClient fills return and output parameters only once the reader is closed.
            ' When the parameter comes back as DBNull, return_value keeps whatever the caller
            ' passed in.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                ' The boxed Int32 from the parameter converts directly to Nullable(Of Int32), so
                ' return_value gets a value only on this path.
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call alone is closed here. With a transaction, the
            ' connection belongs to the caller, and closing it would discard the caller's
            ' uncommitted work. The state check makes this a no-op when the library has already
            ' closed its own connection.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_getAccountsTransactionsWithCriteria"

    ''' <summary>
    ''' This Function will execute the stored procedure- pr_x_getAccountsTransactionsWithCriteria with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getAccountsTransactionsWithCriteria</param>
    ''' <param name="p_criteria">This parameter is of type Varchar and maps to database type Varchar with precision 1000 </param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getAccountsTransactionsWithCriteria(ByRef return_value As Nullable(Of Int32), ByVal p_criteria As String) As DataSet

        ' Passes Nothing for both the transaction and the connection name, so the call runs on its
        ' own connection against the default database.
        Return pr_x_getAccountsTransactionsWithCriteria(Nothing, return_value, p_criteria, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAccountsTransactionsWithCriteria with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getAccountsTransactionsWithCriteria</param>
    ''' <param name="p_criteria">This parameter is of type Varchar and maps to database type Varchar with precision 1000 </param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAccountsTransactionsWithCriteria(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_criteria As String) As DataSet">pr_x_getAccountsTransactionsWithCriteria</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAccountsTransactionsWithCriteria(ByRef return_value As Nullable(Of Int32), ByVal p_criteria As String, ByVal connectionStringName As String) As DataSet

        ' No transaction is passed, so this call gets its own connection, which is opened and
        ' closed within the call.
        Return pr_x_getAccountsTransactionsWithCriteria(Nothing, return_value, p_criteria, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAccountsTransactionsWithCriteria with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAccountsTransactionsWithCriteria</param>
    ''' <param name="p_criteria">This parameter is of type Varchar and maps to database type Varchar with precision 1000 </param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getAccountsTransactionsWithCriteria(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_criteria As String) As DataSet

        ' Passing Nothing as the connection name selects the configured default for building the
        ' command, while execution uses the transaction's connection.
        Return pr_x_getAccountsTransactionsWithCriteria(transaction, return_value, p_criteria, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAccountsTransactionsWithCriteria with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAccountsTransactionsWithCriteria</param>
    ''' <param name="p_criteria">This parameter is of type Varchar and maps to database type Varchar with precision 1000 </param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAccountsTransactionsWithCriteria(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_criteria As String) As DataSet">pr_x_getAccountsTransactionsWithCriteria</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAccountsTransactionsWithCriteria(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_criteria As String, ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ' Nothing and the empty string both select the default connection name from configuration.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getAccountsTransactionsWithCriteria")


        ' The ReturnValue direction means the incoming return_value is not sent; only the
        ' procedure's return code is written back into it after execution.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' Nothing becomes an explicit NULL, which is different from passing an empty string. The
        ' procedure sees the two cases separately.
        If p_criteria IsNot Nothing Then
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, p_criteria)
        Else
            db.AddParameter(command, "@p_criteria", DbType.AnsiString, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' Criteria longer than 1000 characters are cut to 1000 by SqlClient without an error. A
        ' cut can change the meaning of the text the procedure receives.
        command.Parameters("@p_criteria").Size = 1000

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            ' Without a transaction, the call is independent of any other work. With one, it joins
            ' the caller's unit of work on the caller's connection.
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Read only after the data set is filled, since the return code is not available while
            ' result sets are still pending.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is left open. Only a connection the library
            ' opened for this call is closed here, and only if it is still open.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_getAddLimitSanctionAmount"

    ''' <summary>
    ''' This Function will execute the stored procedure- pr_x_getAddLimitSanctionAmount with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getAddLimitSanctionAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="p_workingdate">This parameter is of type Date .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getAddLimitSanctionAmount(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passes Nothing for the transaction and the connection name, giving a standalone call
        ' against the default database. The [error] ByRef value flows through to the full
        ' overload.
        Return pr_x_getAddLimitSanctionAmount(Nothing, return_value, p_accountid, p_workingdate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAddLimitSanctionAmount with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getAddLimitSanctionAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="p_workingdate">This parameter is of type Date .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAddLimitSanctionAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of Date), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getAddLimitSanctionAmount</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAddLimitSanctionAmount(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction: the full overload opens and closes its own connection on the named
        ' database.
        Return pr_x_getAddLimitSanctionAmount(Nothing, return_value, p_accountid, p_workingdate, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAddLimitSanctionAmount with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAddLimitSanctionAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="p_workingdate">This parameter is of type Date .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getAddLimitSanctionAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passing Nothing as the connection name selects the configured default, while the SQL
        ' runs on the transaction's connection.
        Return pr_x_getAddLimitSanctionAmount(transaction, return_value, p_accountid, p_workingdate, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAddLimitSanctionAmount with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAddLimitSanctionAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="p_workingdate">This parameter is of type Date .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAddLimitSanctionAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of Date), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getAddLimitSanctionAmount</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAddLimitSanctionAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByVal p_workingdate As Nullable(Of Date), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getAddLimitSanctionAmount")


        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' For a Nullable, IsNot Nothing tests HasValue. An account id of zero is still a value and
        ' is sent as 0, not as NULL.
        If p_accountid IsNot Nothing Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_workingdate IsNot Nothing Then
            ' A VB Date carries a time of day, and DbType.DateTime sends it unchanged, so the
            ' procedure receives the time part too. Values outside the SQL Server datetime range
            ' fail when the command executes.
            db.AddParameter(command, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_workingdate)
        Else
            db.AddParameter(command, "@p_WorkingDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput sends the caller's current string to the procedure as well as receiving the
        ' procedure's value. Whatever the caller holds in [error] before the call is therefore
        ' visible to the procedure.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' A variable-length output parameter needs an explicit Size, or SqlClient refuses to run
        ' the command. Any message the procedure writes beyond 4000 characters is cut off.
        command.Parameters("@error").Size = 4000
        ' A Nothing debug flag is sent as NULL, not as False. The procedure sees the two cases
        ' differently.
        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' When the parameter is DBNull, return_value keeps the caller's value, so callers
            ' cannot rely on it being reset by a failed or empty call.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' If the procedure leaves @error as NULL, [error] keeps the caller's value. A caller
            ' that reuses one variable across calls can therefore see a message left over from an
            ' earlier call.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                ' Assigning the Object from GetParameterValue to a String relies on Option Strict
                ' Off at the top of the file. Under Option Strict On, this line would need an
                ' explicit conversion.
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing is skipped inside a transaction so the caller can commit or roll back on the
            ' same connection afterwards.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_getAgentClientIntChart"

    ''' <summary>
    ''' This Function will execute the stored procedure- pr_x_getAgentClientIntChart with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getAgentClientIntChart</param>
    ''' <param name="p_fromdate">This parameter is of type Date .</param>
    ''' <param name="p_todate">This parameter is of type Date .</param>
    ''' <param name="p_agentclientid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getAgentClientIntChart(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_agentclientid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Nothing for the transaction and the connection name: standalone call against the default
        ' database.
        Return pr_x_getAgentClientIntChart(Nothing, return_value, p_fromdate, p_todate, p_agentclientid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAgentClientIntChart with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getAgentClientIntChart</param>
    ''' <param name="p_fromdate">This parameter is of type Date .</param>
    ''' <param name="p_todate">This parameter is of type Date .</param>
    ''' <param name="p_agentclientid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAgentClientIntChart(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_agentclientid As Nullable(Of Int32), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getAgentClientIntChart</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAgentClientIntChart(ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_agentclientid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction: the full overload manages its own connection to the named database.
        Return pr_x_getAgentClientIntChart(Nothing, return_value, p_fromdate, p_todate, p_agentclientid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAgentClientIntChart with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAgentClientIntChart</param>
    ''' <param name="p_fromdate">This parameter is of type Date .</param>
    ''' <param name="p_todate">This parameter is of type Date .</param>
    ''' <param name="p_agentclientid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getAgentClientIntChart(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_agentclientid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Nothing as the connection name selects the default; execution happens on the
        ' transaction's connection.
        Return pr_x_getAgentClientIntChart(transaction, return_value, p_fromdate, p_todate, p_agentclientid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getAgentClientIntChart with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getAgentClientIntChart</param>
    ''' <param name="p_fromdate">This parameter is of type Date .</param>
    ''' <param name="p_todate">This parameter is of type Date .</param>
    ''' <param name="p_agentclientid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getAgentClientIntChart(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_agentclientid As Nullable(Of Int32), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getAgentClientIntChart</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getAgentClientIntChart(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_fromdate As Nullable(Of Date), ByVal p_todate As Nullable(Of Date), ByVal p_agentclientid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getAgentClientIntChart")


        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' The from and to dates are each independently nullable. Their order is not checked here;
        ' the procedure receives both exactly as given.
        If p_fromdate IsNot Nothing Then
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_fromdate)
        Else
            db.AddParameter(command, "@p_fromDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If p_todate IsNot Nothing Then
            ' The time part of p_todate is sent too, so the procedure receives the instant passed
            ' in and not just the calendar day.
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, p_todate)
        Else
            db.AddParameter(command, "@p_toDate", DbType.DateTime, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' A zero client id is a value and is sent as 0. Only Nothing becomes NULL.
        If p_agentclientid IsNot Nothing Then
            db.AddParameter(command, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_agentclientid)
        Else
            db.AddParameter(command, "@p_agentClientId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput: the caller's [error] string is sent to the procedure and replaced by the
        ' procedure's value, unless that value comes back NULL.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        ' Explicit size for the output string. Messages beyond 4000 characters are cut off.
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            ' Return and output values are read only after ExecuteDataSet has consumed all result
            ' sets, because only then does SqlClient fill them.
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A NULL @error leaves [error] as the caller passed it, so a reused variable can still
            ' hold an earlier message after a successful call.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' Only a connection opened for this call is closed. A transaction's connection stays
            ' open for the caller.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_getBatchDebitAmount"

    ''' <summary>
    ''' This Function will execute the stored procedure- pr_x_getBatchDebitAmount with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getBatchDebitAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getBatchDebitAmount(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Standalone call on the default database with its own connection.
        Return pr_x_getBatchDebitAmount(Nothing, return_value, p_accountid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBatchDebitAmount with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getBatchDebitAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getBatchDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getBatchDebitAmount</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getBatchDebitAmount(ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Named database, own connection, no transaction.
        Return pr_x_getBatchDebitAmount(Nothing, return_value, p_accountid, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBatchDebitAmount with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getBatchDebitAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getBatchDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Default connection name; execution on the transaction's connection.
        Return pr_x_getBatchDebitAmount(transaction, return_value, p_accountid, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBatchDebitAmount with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getBatchDebitAmount</param>
    ''' <param name="p_accountid">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getBatchDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getBatchDebitAmount</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getBatchDebitAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_accountid As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getBatchDebitAmount")


        ' The incoming return_value is not sent, because the parameter's direction is ReturnValue.
        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        If p_accountid IsNot Nothing Then
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, p_accountid)
        Else
            db.AddParameter(command, "@p_accountId", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' The caller's [error] is both sent and received. Its Size is set on the next line so the
        ' output can come back.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@Debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' [error] is overwritten only when the procedure returns a non-NULL message.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The caller's transaction connection is not closed here.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_getBatchTransactionTemplateAmount"

    ''' <summary>
    ''' This Function will execute the stored procedure- pr_x_getBatchTransactionTemplateAmount with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getBatchTransactionTemplateAmount</param>
    ''' <param name="batchnumber">This parameter is of type int .</param>
    ''' <param name="transactiontype">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getBatchTransactionTemplateAmount(ByRef return_value As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Standalone call on the default database.
        Return pr_x_getBatchTransactionTemplateAmount(Nothing, return_value, batchnumber, transactiontype, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBatchTransactionTemplateAmount with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getBatchTransactionTemplateAmount</param>
    ''' <param name="batchnumber">This parameter is of type int .</param>
    ''' <param name="transactiontype">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getBatchTransactionTemplateAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getBatchTransactionTemplateAmount</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getBatchTransactionTemplateAmount(ByRef return_value As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' Named database, own connection.
        Return pr_x_getBatchTransactionTemplateAmount(Nothing, return_value, batchnumber, transactiontype, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBatchTransactionTemplateAmount with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getBatchTransactionTemplateAmount</param>
    ''' <param name="batchnumber">This parameter is of type int .</param>
    ''' <param name="transactiontype">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getBatchTransactionTemplateAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Default connection name; execution on the transaction's connection.
        Return pr_x_getBatchTransactionTemplateAmount(transaction, return_value, batchnumber, transactiontype, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBatchTransactionTemplateAmount with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getBatchTransactionTemplateAmount</param>
    ''' <param name="batchnumber">This parameter is of type int .</param>
    ''' <param name="transactiontype">This parameter is of type int .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getBatchTransactionTemplateAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getBatchTransactionTemplateAmount</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getBatchTransactionTemplateAmount(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal batchnumber As Nullable(Of Int32), ByVal transactiontype As Nullable(Of Int32), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        Dim db As Microsoft.Practices.EnterpriseLibrary.Data.Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim command As DbCommand = db.GetStoredProcCommand("pr_x_getBatchTransactionTemplateAmount")


        db.AddParameter(command, "@RETURN_VALUE", DbType.Int32, ParameterDirection.ReturnValue, "", DataRowVersion.Current, return_value)
        ' A Nothing batch number is sent as NULL; zero is sent as 0.
        If batchnumber IsNot Nothing Then
            db.AddParameter(command, "@batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, batchnumber)
        Else
            db.AddParameter(command, "@batchNumber", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        If transactiontype IsNot Nothing Then
            db.AddParameter(command, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, transactiontype)
        Else
            db.AddParameter(command, "@transactionType", DbType.Int32, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If
        ' InputOutput string: the caller's value goes in, and the procedure's value replaces it
        ' only when non-NULL.
        db.AddParameter(command, "@error", DbType.AnsiString, ParameterDirection.InputOutput, "", DataRowVersion.Current, [error])
        command.Parameters("@error").Size = 4000
        If debug IsNot Nothing Then
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, debug)
        Else
            db.AddParameter(command, "@debug", DbType.Boolean, ParameterDirection.Input, "", DataRowVersion.Current, DBNull.Value)
        End If

        Try
            command.CommandTimeout = Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.CommandTimeOut
            Dim ds As DataSet
            If transaction Is Nothing Then
                ds = db.ExecuteDataSet(command)
            Else
                ds = db.ExecuteDataSet(command, transaction)
            End If
            If Not IsDBNull(db.GetParameterValue(command, "@RETURN_VALUE")) Then
                return_value = CType(db.GetParameterValue(command, "@RETURN_VALUE"), System.Nullable(Of Int32))
            End If
            ' A NULL @error keeps the caller's [error] unchanged.
            If Not IsDBNull(db.GetParameterValue(command, "@error")) Then
                [error] = db.GetParameterValue(command, "@error")
            End If
            Return ds
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was given and the connection is
            ' still open.
            If transaction Is Nothing AndAlso command.Connection IsNot Nothing AndAlso command.Connection.State = ConnectionState.Open Then
                command.Connection.Close()
            End If
        End Try

    End Function

#End Region

#Region "pr_x_getBillCollectionDetails"

    ''' <summary>
    ''' This Function will execute the stored procedure- pr_x_getBillCollectionDetails with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getBillCollectionDetails</param>
    ''' <param name="p_billcollectionid">This parameter is of type int .</param>
    ''' <param name="p_passflag">This parameter is of type bit .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getBillCollectionDetails(ByRef return_value As Nullable(Of Int32), ByVal p_billcollectionid As Nullable(Of Int32), ByVal p_passflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Passes Nothing for the transaction and the connection name, so the seven-argument
        ' overload runs the call on its own connection against the default database.
        Return pr_x_getBillCollectionDetails(Nothing, return_value, p_billcollectionid, p_passflag, [error], debug, Nothing)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBillCollectionDetails with the provided parameters.
    ''' </summary>
    ''' <param name="return_value">pr_x_getBillCollectionDetails</param>
    ''' <param name="p_billcollectionid">This parameter is of type int .</param>
    ''' <param name="p_passflag">This parameter is of type bit .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <param name="connectionStringName">ServerName_DatabaseName_UserName</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>For more information consult <see cref="Public Overloads Shared Function pr_x_getBillCollectionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_billcollectionid As Nullable(Of Int32), ByVal p_passflag As Nullable(Of Boolean), ByRef error As String, ByVal debug As Nullable(Of Boolean)) As DataSet">pr_x_getBillCollectionDetails</see>
    ''' the connectionStringName should exist in the config file</remarks>
    Public Overloads Shared Function pr_x_getBillCollectionDetails(ByRef return_value As Nullable(Of Int32), ByVal p_billcollectionid As Nullable(Of Int32), ByVal p_passflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean), ByVal connectionStringName As String) As DataSet

        ' No transaction: the seven-argument overload manages its own connection to the named
        ' database.
        Return pr_x_getBillCollectionDetails(Nothing, return_value, p_billcollectionid, p_passflag, [error], debug, connectionStringName)

    End Function

    ''' <summary>
    ''' Overloaded. This Function will execute the stored procedure- pr_x_getBillCollectionDetails with the provided parameters.
    ''' </summary>
    ''' <param name="transaction">The transaction to execute this stored procedure in.</param>
    ''' <param name="return_value">pr_x_getBillCollectionDetails</param>
    ''' <param name="p_billcollectionid">This parameter is of type int .</param>
    ''' <param name="p_passflag">This parameter is of type bit .</param>
    ''' <param name="error">This parameter is of type varchar and maps to database type AnsiString with precision 4000 </param>
    ''' <param name="debug">This parameter is of type bit .</param>
    ''' <returns>DataSet returned by the stored procedure</returns>
    ''' <remarks>Uses <see cref="Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName ">ConnectionStringName</see> to determine which database to connect to from the connection strings listed in the config file
    ''' </remarks>
    Public Overloads Shared Function pr_x_getBillCollectionDetails(ByVal transaction As DbTransaction, ByRef return_value As Nullable(Of Int32), ByVal p_billcollectionid As Nullable(Of Int32), ByVal p_passflag As Nullable(Of Boolean), ByRef [error] As String, ByVal debug As Nullable(Of Boolean)) As DataSet

        ' Nothing as the connection name selects the configured default. The seven-argument
        ' overload runs the command inside the given transaction.
        Return pr_x_getBillCollectionDetails(transaction, return_value, p_billcollectionid, p_passflag, [error], debug, Nothing)

    End Function

#End Region

End Class
